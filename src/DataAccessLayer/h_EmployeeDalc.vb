Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Collections.Generic
Imports System.Text

Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Namespace DataAccessLayer
''' <summary>
''' Writes, changes, removes and reads rows of the h_Employee table through Enterprise Library's
''' Database abstraction, with SQL text built at run time and values sent as named parameters. Every
''' Insert, Update and Delete overload forwards to a four-argument worker that picks the named or
''' default connection string and runs the command either on its own connection or inside a caller's
''' DbTransaction, so several calls can share one transaction that the caller commits or rolls back.
''' Retrieve adds a caller-supplied condition to a select, and BuildList maps each row into an
''' h_Employee by column name. ToListOfObjects and ToDataTable convert between lists and DataTables
''' by reflecting over the model's properties.
''' </summary>
Public Class h_EmployeeDalc
    '<summary>
    'Creates and Insert h_Employee record
    '</summary>
    'h_employee:Model object to be persisted
    Public Shared Sub Insert(ByVal h_employee As h_Employee)
        ' Runs on the default connection string with no transaction and passes a literal 0 for the
        ' key, so the identity value generated by the database is not handed back to the caller.
        Insert(h_employee, Nothing, String.Empty, 0)
    End Sub
    '<summary>
    'Creates and Insert h_Employee record
    '</summary>
    'h_employee:Model object to be persisted
    'connectionStringName:Connection string name to be used for connecting to database
    Public Shared Sub Insert(ByVal h_employee As h_Employee, ByVal connectionStringName As String)
        ' Same as the single-argument form, but the database is resolved from the given connection
        ' string name; an empty or Nothing name falls back to the default.
        Insert(h_employee, Nothing, connectionStringName, 0)
    End Sub
    '<summary>
    'Creates and Insert h_Employee record
    '</summary>
    'h_employee:Model object to be persisted
    'EmployeeId:newly created Primary key value of the table(Identity-Auto Increment)
    Public Shared Sub Insert(ByVal h_employee As h_Employee, ByRef EmployeeId As Integer)
        ' EmployeeId is forwarded ByRef through to the worker, so after a successful call the
        ' caller's variable holds the identity value the database assigned to the new row; if the
        ' insert throws, the variable keeps whatever it held before.
        Insert(h_employee, Nothing, String.Empty, EmployeeId)
    End Sub
    '<summary>
    'Creates and Insert h_Employee record
    '</summary>
    'h_employee:Model object to be persisted
    'connectionStringName:Connection string name to be used for connecting to database
    'EmployeeId:newly created Primary key value of the table(Identity-Auto Increment)
    Public Shared Sub Insert(ByVal h_employee As h_Employee, ByVal connectionStringName As String, ByRef EmployeeId As Integer)
        ' Combines a named connection string with the ByRef key, so the caller gets back the new
        ' row's identity value from that database.
        Insert(h_employee, Nothing, connectionStringName, EmployeeId)
    End Sub
    '<summary>
    'Creates and Insert h_Employee record
    '</summary>
    'h_employee:Model object to be persisted
    'transaction:Transaction object to be used for persisting object
    'EmployeeId:newly created Primary key value of the table(Identity-Auto Increment)
    Public Shared Sub Insert(ByVal h_employee As h_Employee, ByVal transaction As DbTransaction, ByRef EmployeeId As Integer)
        ' Runs inside the caller's transaction and still returns the new key; the caller stays
        ' responsible for committing or rolling back, and the connection is left open for that.
        Insert(h_employee, transaction, String.Empty, EmployeeId)
    End Sub
    '<summary>
    'Creates and Insert h_Employee record
    '</summary>
    'h_employee:Model object to be persisted
    'transaction is Transaction object to be used for persisting object
    'connectionStringName is Connection string name to be used for persisting data
    Public Shared Sub Insert(ByVal h_employee As h_Employee, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        ' The key argument here is a literal 0, not a variable, so the identity value assigned by
        ' the worker is discarded once the call returns.
        Insert(h_employee, transaction, connectionStringName, 0)
    End Sub
    '<summary>
    'Creates and Insert h_Employee record
    '</summary>
    'h_employee:Model object to be persisted
    'transaction:Transaction object to be used for persisting object
    Public Shared Sub Insert(ByVal h_employee As h_Employee, ByVal transaction As DbTransaction)
        ' Inserts within the caller's transaction using the default connection string, without
        ' returning the new key.
        Insert(h_employee, transaction, String.Empty, 0)
    End Sub
    '<summary>
    'Creates and Insert h_Employee record
    '</summary>
    'h_employee:Model object to be persisted
    'transaction:Transaction object to be used for persisting object
    'connectionStringName:Connection string name to be used for persisting data
    'EmployeeId:newly created Primary key value of the table(Identity-Auto Increment)
    Public Shared Sub Insert(ByVal h_employee As h_Employee, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef EmployeeId As Integer)
        ' Worker for all Insert overloads. It builds one text batch holding an INSERT of 43
        ' columns followed by a select of the new identity, binds one parameter per column, and
        ' runs it with ExecuteScalar so the scalar result becomes EmployeeId. EmployeeId itself is
        ' not in the column list, so the database generates it. h_employee must not be Nothing,
        ' since every property is read before any SQL runs.
        Dim db As Database
        ' An empty or Nothing connectionStringName means "use the default", whose name comes from
        ' ConfigManager; any other value is passed to DatabaseFactory, which resolves it against
        ' the configured connection strings and fails if the name is not defined there.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim objectValue As Object
        ' The SQL is assembled in a StringBuilder because the parameter placeholders depend on the
        ' provider, so they cannot be written into a constant string.
        Dim sb As StringBuilder = New StringBuilder
        sb.Append("insert into h_Employee(")
        ' The column list and the values list below are matched by position, not by name, so
        ' adding, removing or reordering a column here needs the same change in the placeholder
        ' list and a matching AddInParameter call further down.
        sb.Append("[TitleId], [FName], [MName], [LName], [Gender], [MaritalStatus], [StaffNumber], [DesignationId], [StepId], [Dob], [Doj], [Doc], [BloodGroup], [PresentAppointmentJoining], [OrgElementId], [OrgElementDepartmentId], [AddressId], [LGAId], [Nationality], [SerStatId], [PassportNo], [EMailId], [ContactNo], [BankId], [NoOfChildren], [NoOfDependents], [AccountNo], [Disability], [pinno], [MaidenName], [pfa], [PinAccountNo], [PlaceofBirth], [TypeOfAppointment], [AllowInTraining], [DrivingLicenseNo], [NationalIdentityNo], [DisabilityRemarks], [RetirementDate], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sb.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix to the bare name (for SQL
        ' Server, TitleId becomes @TitleId); the same call is used again when the parameter is
        ' added, which keeps the placeholder in the text and the parameter name identical.
        sb.AppendFormat("{0}", db.BuildParameterName("TitleId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("FName"))
        sb.AppendFormat(", {0}", db.BuildParameterName("MName"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LName"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Gender"))
        sb.AppendFormat(", {0}", db.BuildParameterName("MaritalStatus"))
        sb.AppendFormat(", {0}", db.BuildParameterName("StaffNumber"))
        sb.AppendFormat(", {0}", db.BuildParameterName("DesignationId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("StepId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Dob"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Doj"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Doc"))
        sb.AppendFormat(", {0}", db.BuildParameterName("BloodGroup"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PresentAppointmentJoining"))
        sb.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("OrgElementDepartmentId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("AddressId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LGAId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Nationality"))
        sb.AppendFormat(", {0}", db.BuildParameterName("SerStatId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PassportNo"))
        sb.AppendFormat(", {0}", db.BuildParameterName("EMailId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("ContactNo"))
        sb.AppendFormat(", {0}", db.BuildParameterName("BankId"))
        sb.AppendFormat(", {0}", db.BuildParameterName("NoOfChildren"))
        sb.AppendFormat(", {0}", db.BuildParameterName("NoOfDependents"))
        sb.AppendFormat(", {0}", db.BuildParameterName("AccountNo"))
        sb.AppendFormat(", {0}", db.BuildParameterName("Disability"))
        sb.AppendFormat(", {0}", db.BuildParameterName("pinno"))
        sb.AppendFormat(", {0}", db.BuildParameterName("MaidenName"))
        sb.AppendFormat(", {0}", db.BuildParameterName("pfa"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PinAccountNo"))
        sb.AppendFormat(", {0}", db.BuildParameterName("PlaceofBirth"))
        sb.AppendFormat(", {0}", db.BuildParameterName("TypeOfAppointment"))
        sb.AppendFormat(", {0}", db.BuildParameterName("AllowInTraining"))
        sb.AppendFormat(", {0}", db.BuildParameterName("DrivingLicenseNo"))
        sb.AppendFormat(", {0}", db.BuildParameterName("NationalIdentityNo"))
        sb.AppendFormat(", {0}", db.BuildParameterName("DisabilityRemarks"))
        sb.AppendFormat(", {0}", db.BuildParameterName("RetirementDate"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sb.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sb.Append(")")
        ' scope_identity is a SQL Server function that returns the last identity value generated
        ' in the current scope, so the batch reports the key of the row it just inserted and not
        ' one created by another session or by a trigger.
        sb.Append(" select scope_identity()")
        ' The finished text, with every value left as a placeholder, becomes the command; values
        ' are attached only as parameters from here on.
        cmd = db.GetSqlStringCommand(sb.ToString())
        ' Each property is read as Nothing or a value: Nothing becomes DBNull.Value, so the column
        ' is stored as NULL rather than skipped, since the INSERT always names all 43 columns.
        ' Integer values are passed as they are, with no special marker value.
        If h_employee.TitleId IsNot Nothing Then
            objectValue = h_employee.TitleId
        Else
            objectValue = DBNull.Value
        End If
        ' DbType.Int32 tells the provider the parameter's type; the boxed value in objectValue
        ' must be convertible to it or the command fails when executed.
        db.AddInParameter(cmd, db.BuildParameterName("TitleId"), DbType.Int32, objectValue)
        If h_employee.FName IsNot Nothing Then
            objectValue = h_employee.FName
        Else
            objectValue = DBNull.Value
        End If
        ' For string fields only Nothing becomes NULL; an empty string is a value and is stored as
        ' an empty string.
        db.AddInParameter(cmd, db.BuildParameterName("FName"), DbType.String, objectValue)
        If h_employee.MName IsNot Nothing Then
            objectValue = h_employee.MName
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MName"), DbType.String, objectValue)
        If h_employee.LName IsNot Nothing Then
            objectValue = h_employee.LName
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LName"), DbType.String, objectValue)
        If h_employee.Gender IsNot Nothing Then
            objectValue = h_employee.Gender
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, objectValue)
        If h_employee.MaritalStatus IsNot Nothing Then
            objectValue = h_employee.MaritalStatus
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MaritalStatus"), DbType.Int32, objectValue)
        If h_employee.StaffNumber IsNot Nothing Then
            objectValue = h_employee.StaffNumber
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("StaffNumber"), DbType.String, objectValue)
        If h_employee.DesignationId IsNot Nothing Then
            objectValue = h_employee.DesignationId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DesignationId"), DbType.Int32, objectValue)
        If h_employee.StepId IsNot Nothing Then
            objectValue = h_employee.StepId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("StepId"), DbType.Int32, objectValue)
        ' Dates have a second null marker: a date equal to DateTime.MinValue (the default of an
        ' unset Date) is also stored as NULL. AndAlso stops before .Value is read when the
        ' property is Nothing, so no exception is raised for an absent date.
        If h_employee.Dob IsNot Nothing AndAlso h_employee.Dob.Value <> DateTime.MinValue Then
            objectValue = h_employee.Dob
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Dob"), DbType.DateTime, objectValue)
        If h_employee.Doj IsNot Nothing AndAlso h_employee.Doj.Value <> DateTime.MinValue Then
            objectValue = h_employee.Doj
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Doj"), DbType.DateTime, objectValue)
        If h_employee.Doc IsNot Nothing AndAlso h_employee.Doc.Value <> DateTime.MinValue Then
            objectValue = h_employee.Doc
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Doc"), DbType.DateTime, objectValue)
        If h_employee.BloodGroup IsNot Nothing Then
            objectValue = h_employee.BloodGroup
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BloodGroup"), DbType.String, objectValue)
        If h_employee.PresentAppointmentJoining IsNot Nothing AndAlso h_employee.PresentAppointmentJoining.Value <> DateTime.MinValue Then
            objectValue = h_employee.PresentAppointmentJoining
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PresentAppointmentJoining"), DbType.DateTime, objectValue)
        If h_employee.OrgElementId IsNot Nothing Then
            objectValue = h_employee.OrgElementId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, objectValue)
        If h_employee.OrgElementDepartmentId IsNot Nothing Then
            objectValue = h_employee.OrgElementDepartmentId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, objectValue)
        If h_employee.AddressId IsNot Nothing Then
            objectValue = h_employee.AddressId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, objectValue)
        If h_employee.LGAId IsNot Nothing Then
            objectValue = h_employee.LGAId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LGAId"), DbType.Int32, objectValue)
        If h_employee.Nationality IsNot Nothing Then
            objectValue = h_employee.Nationality
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Nationality"), DbType.String, objectValue)
        If h_employee.SerStatId IsNot Nothing Then
            objectValue = h_employee.SerStatId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("SerStatId"), DbType.Int32, objectValue)
        If h_employee.PassportNo IsNot Nothing Then
            objectValue = h_employee.PassportNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PassportNo"), DbType.String, objectValue)
        If h_employee.EMailId IsNot Nothing Then
            objectValue = h_employee.EMailId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("EMailId"), DbType.String, objectValue)
        If h_employee.ContactNo IsNot Nothing Then
            objectValue = h_employee.ContactNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ContactNo"), DbType.String, objectValue)
        If h_employee.BankId IsNot Nothing Then
            objectValue = h_employee.BankId
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, objectValue)
        If h_employee.NoOfChildren IsNot Nothing Then
            objectValue = h_employee.NoOfChildren
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("NoOfChildren"), DbType.Int32, objectValue)
        If h_employee.NoOfDependents IsNot Nothing Then
            objectValue = h_employee.NoOfDependents
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("NoOfDependents"), DbType.Int32, objectValue)
        If h_employee.AccountNo IsNot Nothing Then
            objectValue = h_employee.AccountNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AccountNo"), DbType.String, objectValue)
        If h_employee.Disability IsNot Nothing Then
            objectValue = h_employee.Disability
        Else
            objectValue = DBNull.Value
        End If
        ' Boolean fields follow the same rule as strings: only Nothing becomes NULL, and False is
        ' stored as a real false value.
        db.AddInParameter(cmd, db.BuildParameterName("Disability"), DbType.Boolean, objectValue)
        If h_employee.pinno IsNot Nothing Then
            objectValue = h_employee.pinno
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("pinno"), DbType.String, objectValue)
        If h_employee.MaidenName IsNot Nothing Then
            objectValue = h_employee.MaidenName
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("MaidenName"), DbType.String, objectValue)
        If h_employee.pfa IsNot Nothing Then
            objectValue = h_employee.pfa
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("pfa"), DbType.String, objectValue)
        If h_employee.PinAccountNo IsNot Nothing Then
            objectValue = h_employee.PinAccountNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PinAccountNo"), DbType.String, objectValue)
        If h_employee.PlaceofBirth IsNot Nothing Then
            objectValue = h_employee.PlaceofBirth
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("PlaceofBirth"), DbType.String, objectValue)
        If h_employee.TypeOfAppointment IsNot Nothing Then
            objectValue = h_employee.TypeOfAppointment
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TypeOfAppointment"), DbType.Boolean, objectValue)
        If h_employee.AllowInTraining IsNot Nothing Then
            objectValue = h_employee.AllowInTraining
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("AllowInTraining"), DbType.Boolean, objectValue)
        If h_employee.DrivingLicenseNo IsNot Nothing Then
            objectValue = h_employee.DrivingLicenseNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DrivingLicenseNo"), DbType.String, objectValue)
        If h_employee.NationalIdentityNo IsNot Nothing Then
            objectValue = h_employee.NationalIdentityNo
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("NationalIdentityNo"), DbType.String, objectValue)
        If h_employee.DisabilityRemarks IsNot Nothing Then
            objectValue = h_employee.DisabilityRemarks
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("DisabilityRemarks"), DbType.String, objectValue)
        If h_employee.RetirementDate IsNot Nothing AndAlso h_employee.RetirementDate.Value <> DateTime.MinValue Then
            objectValue = h_employee.RetirementDate
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("RetirementDate"), DbType.DateTime, objectValue)
        ' Audit fields are not filled in automatically here; CreatedBy, CreatedOn, LastModifiedBy
        ' and LastModifiedOn are written exactly as the caller set them on the model.
        If h_employee.CreatedBy IsNot Nothing Then
            objectValue = h_employee.CreatedBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objectValue)
        ' As with the other dates, an unset CreatedOn of DateTime.MinValue is stored as NULL.
        If h_employee.CreatedOn IsNot Nothing AndAlso h_employee.CreatedOn.Value <> DateTime.MinValue Then
            objectValue = h_employee.CreatedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objectValue)
        If h_employee.LastModifiedBy IsNot Nothing Then
            objectValue = h_employee.LastModifiedBy
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objectValue)
        If h_employee.LastModifiedOn IsNot Nothing AndAlso h_employee.LastModifiedOn.Value <> DateTime.MinValue Then
            objectValue = h_employee.LastModifiedOn
        Else
            objectValue = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objectValue)
        ' The branch chooses between the two ExecuteScalar forms of the Database class: without a
        ' transaction the library opens a connection for this command, while with one the command
        ' runs on the transaction's connection so it commits or rolls back together with the
        ' caller's other work.
        Try
            If transaction Is Nothing Then
                ' The scalar result of the batch is the new identity value; CType converts the
                ' returned object to Integer before it is written to the ByRef EmployeeId.
                EmployeeId = CType(db.ExecuteScalar(cmd), Integer)
            Else
                ' The transaction's connection must point at the same database that db describes,
                ' because db was chosen from the connection string name and is still used to build
                ' the command.
                EmployeeId = CType(db.ExecuteScalar(cmd, transaction), Integer)
            End If
        Catch ex As Exception
            ' The exception is passed on to the caller unchanged in type, so a failed insert is
            ' never reported as success; the Finally block still runs first.
            Throw ex
        Finally
            ' Only a command that ran without a caller's transaction has its connection closed
            ' here; with a transaction the connection belongs to the caller, who still needs it
            ' open to commit or roll back.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Sub

    '<summary>
    'Updates a record h_Employee record
    '</summary>
    'h_employee:Model object to be updated
    Public Shared Function Update(ByVal h_employee As h_Employee) As Integer
        ' Updates the row whose EmployeeId matches the model's key, on the default connection with
        ' no transaction, and returns the number of rows changed.
        Return Update(h_employee, Nothing, Nothing, String.Empty)
    End Function
    '<summary>
    'Updates a record h_Employee record
    '</summary>
    'h_employee:Model object to be updated
    'transaction:Transaction object to be used for persisting object
    Public Shared Function Update(ByVal h_employee As h_Employee, ByVal transaction As DbTransaction) As Integer
        ' Key-based update inside the caller's transaction; passing Nothing as criteria makes the
        ' worker match on the model's EmployeeId.
        Return Update(h_employee, Nothing, transaction, String.Empty)
    End Function
    '<summary>
    'Updates a record h_Employee record
    '</summary>
    'h_employee:Model object to be updated
    'transaction:Transaction object to be used for persisting object
    'connectionStringName:Connection string name to be used for connecting to database
    Public Shared Function Update(ByVal h_employee As h_Employee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Key-based update inside a transaction on a named connection string; criteria is Nothing,
        ' so the WHERE clause uses EmployeeId.
        Return Update(h_employee, Nothing, transaction, connectionStringName)
    End Function
    '<summary>
    'Updates a record h_Employee record based on the criteria
    '</summary>
    'h_employee:Model object to be updated
    'criteria:Criteria on which record(s) to be updated
    Public Shared Function Update(ByVal h_employee As h_Employee, ByVal criteria As String) As Integer
        ' criteria is a raw SQL condition without the word "where", for example "OrgElementId =
        ' 3"; every row it matches receives the same set of changed columns, and the model's
        ' EmployeeId is then ignored.
        Return Update(h_employee, criteria, Nothing, String.Empty)
    End Function
    '<summary>
    'Updates a record h_Employee record based on the criteria
    '</summary>
    'h_employee:Model object to be updated
    'criteria:Criteria on which record(s) to be updated
    'connectionStringName:Connection string name to be used for connecting to database
    Public Shared Function Update(ByVal h_employee As h_Employee, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        ' Criteria-based update on a named connection string, outside any transaction.
        Return Update(h_employee, criteria, Nothing, connectionStringName)
    End Function
    '<summary>
    'Updates a record h_Employee record based on the criteria
    '</summary>
    'h_employee:Model object to be updated
    'criteria:Criteria on which record(s) to be updated
    'transaction:Transaction object to be used for persisting object
    Public Shared Function Update(ByVal h_employee As h_Employee, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        ' Criteria-based update within the caller's transaction, using the default connection
        ' string.
        Return Update(h_employee, criteria, transaction, String.Empty)
    End Function
    '<summary>
    'Updates a record h_Employee record based on the criteria
    '</summary>
    'h_employee:Model object to be updated
    'criteria:Criteria on which record(s) to be updated
    'transaction:Transaction object to be used for persisting object
    'connectionStringName:Connection string name to be used for connecting to database
    Public Shared Function Update(ByVal h_employee As h_Employee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        ' Worker for all Update overloads. Only properties that are not Nothing are put in the SET
        ' list, so a model carrying just the changed fields updates just those columns;
        ' Int32.MinValue and DateTime.MinValue are markers that set a column to NULL. The return
        ' value is the affected row count from ExecuteNonQuery, or 0 without touching the database
        ' when no property is set.
        Dim db As Database
        ' Same connection choice as Insert: an empty or Nothing name selects the default
        ' connection string from ConfigManager.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        ' sb first collects only the "column = placeholder" pairs; the "update h_Employee set"
        ' prefix is inserted later, which lets the empty check below tell whether any column was
        ' chosen.
        Dim sb As StringBuilder = New StringBuilder
        ' Each block appends one assignment and, when sb already holds text, a separating comma
        ' first. Example: with only FName and Dob set, sb becomes "FName = @FName, Dob = @Dob" (on
        ' SQL Server), with no leading or trailing comma.
        If h_employee.TitleId IsNot Nothing Then
            ' The emptiness of sb is the only record of whether an earlier assignment was written,
            ' so this test must stay in every block for the comma logic to work.
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TitleId = {0}", db.BuildParameterName("TitleId"))
        End If
        If h_employee.FName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("FName = {0}", db.BuildParameterName("FName"))
        End If
        If h_employee.MName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("MName = {0}", db.BuildParameterName("MName"))
        End If
        If h_employee.LName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LName = {0}", db.BuildParameterName("LName"))
        End If
        If h_employee.Gender IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Gender = {0}", db.BuildParameterName("Gender"))
        End If
        If h_employee.MaritalStatus IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("MaritalStatus = {0}", db.BuildParameterName("MaritalStatus"))
        End If
        If h_employee.StaffNumber IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("StaffNumber = {0}", db.BuildParameterName("StaffNumber"))
        End If
        If h_employee.DesignationId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("DesignationId = {0}", db.BuildParameterName("DesignationId"))
        End If
        If h_employee.StepId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("StepId = {0}", db.BuildParameterName("StepId"))
        End If
        ' Dates are included in the SET list whenever they are not Nothing, even when equal to
        ' DateTime.MinValue; the MinValue case is turned into NULL only when the parameter value
        ' is chosen below.
        If h_employee.Dob IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Dob = {0}", db.BuildParameterName("Dob"))
        End If
        If h_employee.Doj IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Doj = {0}", db.BuildParameterName("Doj"))
        End If
        If h_employee.Doc IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Doc = {0}", db.BuildParameterName("Doc"))
        End If
        If h_employee.BloodGroup IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("BloodGroup = {0}", db.BuildParameterName("BloodGroup"))
        End If
        If h_employee.PresentAppointmentJoining IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PresentAppointmentJoining = {0}", db.BuildParameterName("PresentAppointmentJoining"))
        End If
        If h_employee.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If h_employee.OrgElementDepartmentId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("OrgElementDepartmentId = {0}", db.BuildParameterName("OrgElementDepartmentId"))
        End If
        If h_employee.AddressId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("AddressId = {0}", db.BuildParameterName("AddressId"))
        End If
        If h_employee.LGAId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LGAId = {0}", db.BuildParameterName("LGAId"))
        End If
        If h_employee.Nationality IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Nationality = {0}", db.BuildParameterName("Nationality"))
        End If
        If h_employee.SerStatId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("SerStatId = {0}", db.BuildParameterName("SerStatId"))
        End If
        If h_employee.PassportNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PassportNo = {0}", db.BuildParameterName("PassportNo"))
        End If
        If h_employee.EMailId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("EMailId = {0}", db.BuildParameterName("EMailId"))
        End If
        If h_employee.ContactNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("ContactNo = {0}", db.BuildParameterName("ContactNo"))
        End If
        If h_employee.BankId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("BankId = {0}", db.BuildParameterName("BankId"))
        End If
        If h_employee.NoOfChildren IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("NoOfChildren = {0}", db.BuildParameterName("NoOfChildren"))
        End If
        If h_employee.NoOfDependents IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("NoOfDependents = {0}", db.BuildParameterName("NoOfDependents"))
        End If
        If h_employee.AccountNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("AccountNo = {0}", db.BuildParameterName("AccountNo"))
        End If
        ' Booleans have no NULL marker in Update: a Disability of False is written as false, and
        ' only Nothing leaves the column untouched.
        If h_employee.Disability IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("Disability = {0}", db.BuildParameterName("Disability"))
        End If
        If h_employee.pinno IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("pinno = {0}", db.BuildParameterName("pinno"))
        End If
        If h_employee.MaidenName IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("MaidenName = {0}", db.BuildParameterName("MaidenName"))
        End If
        If h_employee.pfa IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("pfa = {0}", db.BuildParameterName("pfa"))
        End If
        If h_employee.PinAccountNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PinAccountNo = {0}", db.BuildParameterName("PinAccountNo"))
        End If
        If h_employee.PlaceofBirth IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("PlaceofBirth = {0}", db.BuildParameterName("PlaceofBirth"))
        End If
        If h_employee.TypeOfAppointment IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("TypeOfAppointment = {0}", db.BuildParameterName("TypeOfAppointment"))
        End If
        If h_employee.AllowInTraining IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("AllowInTraining = {0}", db.BuildParameterName("AllowInTraining"))
        End If
        If h_employee.DrivingLicenseNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("DrivingLicenseNo = {0}", db.BuildParameterName("DrivingLicenseNo"))
        End If
        If h_employee.NationalIdentityNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("NationalIdentityNo = {0}", db.BuildParameterName("NationalIdentityNo"))
        End If
        If h_employee.DisabilityRemarks IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("DisabilityRemarks = {0}", db.BuildParameterName("DisabilityRemarks"))
        End If
        If h_employee.RetirementDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("RetirementDate = {0}", db.BuildParameterName("RetirementDate"))
        End If
        ' Audit columns, including CreatedBy and CreatedOn, are overwritten like any other field
        ' whenever the model carries a value for them.
        If h_employee.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If h_employee.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If h_employee.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If h_employee.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sb.ToString) Then
                sb.Append(", ")
            End If
            sb.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' No property was set, so there is nothing to update; returning 0 here also avoids sending
        ' "update h_Employee set  where ..." with an empty SET list, which the database would
        ' reject.
        If sb.Length = 0 Then
            Return 0
        End If

        ' Without criteria the row is matched on the model's EmployeeId through a parameter; with
        ' criteria the text is appended as raw SQL, so it must be a complete, valid condition over
        ' h_Employee columns. Example: criteria "StepId = 4" yields "... where StepId = 4".
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat("  where  EmployeeId = {0}", db.BuildParameterName("EmployeeId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If
        ' The prefix goes to position 0 after the SET list and WHERE clause are complete, giving
        ' "update h_Employee set FName = @FName  where  EmployeeId = @EmployeeId" for the earlier
        ' example.
        sb.Insert(0, "update h_Employee set ")
        cmd = db.GetSqlStringCommand(sb.ToString())
        ' Parameters are added under exactly the same Nothing tests that built the SET list, so
        ' each placeholder in the text gets exactly one parameter; changing one side without the
        ' other leaves a placeholder unbound or adds a parameter the text does not use.
        If h_employee.TitleId IsNot Nothing Then
            ' Int32.MinValue is the marker for "clear this column": the parameter becomes
            ' DBNull.Value and the column is set to NULL. Any other integer, including 0 or
            ' negatives, is written as given.
            If h_employee.TitleId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("TitleId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TitleId"), DbType.Int32, h_employee.TitleId)
            End If
        End If
        ' Strings have no marker value, so Update cannot set a string column to NULL; an empty
        ' string is written as an empty string.
        If h_employee.FName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("FName"), DbType.String, h_employee.FName)
        End If
        If h_employee.MName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("MName"), DbType.String, h_employee.MName)
        End If
        If h_employee.LName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("LName"), DbType.String, h_employee.LName)
        End If
        If h_employee.Gender IsNot Nothing Then
            If h_employee.Gender = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Gender"), DbType.Int32, h_employee.Gender)
            End If
        End If
        If h_employee.MaritalStatus IsNot Nothing Then
            If h_employee.MaritalStatus = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("MaritalStatus"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("MaritalStatus"), DbType.Int32, h_employee.MaritalStatus)
            End If
        End If
        If h_employee.StaffNumber IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("StaffNumber"), DbType.String, h_employee.StaffNumber)
        End If
        If h_employee.DesignationId IsNot Nothing Then
            If h_employee.DesignationId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("DesignationId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("DesignationId"), DbType.Int32, h_employee.DesignationId)
            End If
        End If
        If h_employee.StepId IsNot Nothing Then
            If h_employee.StepId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("StepId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("StepId"), DbType.Int32, h_employee.StepId)
            End If
        End If
        If h_employee.Dob IsNot Nothing Then
            ' A date equal to DateTime.MinValue sets the column to NULL; any other date is written
            ' as given.
            If h_employee.Dob = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Dob"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Dob"), DbType.DateTime, h_employee.Dob)
            End If
        End If
        If h_employee.Doj IsNot Nothing Then
            If h_employee.Doj = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Doj"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Doj"), DbType.DateTime, h_employee.Doj)
            End If
        End If
        If h_employee.Doc IsNot Nothing Then
            If h_employee.Doc = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("Doc"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Doc"), DbType.DateTime, h_employee.Doc)
            End If
        End If
        If h_employee.BloodGroup IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("BloodGroup"), DbType.String, h_employee.BloodGroup)
        End If
        If h_employee.PresentAppointmentJoining IsNot Nothing Then
            If h_employee.PresentAppointmentJoining = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("PresentAppointmentJoining"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("PresentAppointmentJoining"), DbType.DateTime, h_employee.PresentAppointmentJoining)
            End If
        End If
        If h_employee.OrgElementId IsNot Nothing Then
            If h_employee.OrgElementId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementId"), DbType.Int32, h_employee.OrgElementId)
            End If
        End If
        If h_employee.OrgElementDepartmentId IsNot Nothing Then
            If h_employee.OrgElementDepartmentId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("OrgElementDepartmentId"), DbType.Int32, h_employee.OrgElementDepartmentId)
            End If
        End If
        If h_employee.AddressId IsNot Nothing Then
            If h_employee.AddressId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("AddressId"), DbType.Int32, h_employee.AddressId)
            End If
        End If
        If h_employee.LGAId IsNot Nothing Then
            If h_employee.LGAId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LGAId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LGAId"), DbType.Int32, h_employee.LGAId)
            End If
        End If
        If h_employee.Nationality IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("Nationality"), DbType.String, h_employee.Nationality)
        End If
        If h_employee.SerStatId IsNot Nothing Then
            If h_employee.SerStatId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("SerStatId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("SerStatId"), DbType.Int32, h_employee.SerStatId)
            End If
        End If
        If h_employee.PassportNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("PassportNo"), DbType.String, h_employee.PassportNo)
        End If
        If h_employee.EMailId IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("EMailId"), DbType.String, h_employee.EMailId)
        End If
        If h_employee.ContactNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("ContactNo"), DbType.String, h_employee.ContactNo)
        End If
        If h_employee.BankId IsNot Nothing Then
            If h_employee.BankId = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("BankId"), DbType.Int32, h_employee.BankId)
            End If
        End If
        If h_employee.NoOfChildren IsNot Nothing Then
            If h_employee.NoOfChildren = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("NoOfChildren"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("NoOfChildren"), DbType.Int32, h_employee.NoOfChildren)
            End If
        End If
        If h_employee.NoOfDependents IsNot Nothing Then
            If h_employee.NoOfDependents = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("NoOfDependents"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("NoOfDependents"), DbType.Int32, h_employee.NoOfDependents)
            End If
        End If
        If h_employee.AccountNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("AccountNo"), DbType.String, h_employee.AccountNo)
        End If
        If h_employee.Disability IsNot Nothing Then
            ' Boolean values are written as given; as in the SET list, only Nothing leaves the
            ' column alone.
            db.AddInParameter(cmd, db.BuildParameterName("Disability"), DbType.Boolean, h_employee.Disability)
        End If
        If h_employee.pinno IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("pinno"), DbType.String, h_employee.pinno)
        End If
        If h_employee.MaidenName IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("MaidenName"), DbType.String, h_employee.MaidenName)
        End If
        If h_employee.pfa IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("pfa"), DbType.String, h_employee.pfa)
        End If
        If h_employee.PinAccountNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("PinAccountNo"), DbType.String, h_employee.PinAccountNo)
        End If
        If h_employee.PlaceofBirth IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("PlaceofBirth"), DbType.String, h_employee.PlaceofBirth)
        End If
        If h_employee.TypeOfAppointment IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("TypeOfAppointment"), DbType.Boolean, h_employee.TypeOfAppointment)
        End If
        If h_employee.AllowInTraining IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("AllowInTraining"), DbType.Boolean, h_employee.AllowInTraining)
        End If
        If h_employee.DrivingLicenseNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("DrivingLicenseNo"), DbType.String, h_employee.DrivingLicenseNo)
        End If
        If h_employee.NationalIdentityNo IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("NationalIdentityNo"), DbType.String, h_employee.NationalIdentityNo)
        End If
        If h_employee.DisabilityRemarks IsNot Nothing Then
            db.AddInParameter(cmd, db.BuildParameterName("DisabilityRemarks"), DbType.String, h_employee.DisabilityRemarks)
        End If
        If h_employee.RetirementDate IsNot Nothing Then
            If h_employee.RetirementDate = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("RetirementDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("RetirementDate"), DbType.DateTime, h_employee.RetirementDate)
            End If
        End If
        If h_employee.CreatedBy IsNot Nothing Then
            If h_employee.CreatedBy = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, h_employee.CreatedBy)
            End If
        End If
        If h_employee.CreatedOn IsNot Nothing Then
            If h_employee.CreatedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, h_employee.CreatedOn)
            End If
        End If
        If h_employee.LastModifiedBy IsNot Nothing Then
            If h_employee.LastModifiedBy = Int32.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, h_employee.LastModifiedBy)
            End If
        End If
        If h_employee.LastModifiedOn IsNot Nothing Then
            If h_employee.LastModifiedOn = DateTime.MinValue Then
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, h_employee.LastModifiedOn)
            End If
        End If
        ' The key parameter is needed only for the key-based WHERE clause; with criteria there is
        ' no EmployeeId placeholder, so adding it would bind a parameter the text never uses.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, h_employee.EmployeeId)
        End If
        ' ExecuteNonQuery returns the number of rows the statement changed, so a key-based update
        ' of a missing key returns 0 rather than throwing.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' As in Insert, the connection is closed only when no caller transaction owns it.
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    '<summary>
    'Deletes a record h_Employee record
    '</summary>
    'h_employee:Model object to be deleted
    Public Shared Function Delete(ByVal h_employee As h_Employee) As Integer
        ' Deletes the row whose EmployeeId matches the model's key, on the default connection with
        ' no transaction; the model must not be Nothing because its key supplies the parameter.
        Return Delete(h_employee, Nothing, Nothing, String.Empty)
    End Function
    '<summary>
    'Deletes a record h_Employee record
    '</summary>
    'h_employee:Model object to be deleted
    'transaction:Transaction object to be used for persisting object
    Public Shared Function Delete(ByVal h_employee As h_Employee, ByVal transaction As DbTransaction) As Integer
        ' Key-based delete inside the caller's transaction; the row disappears for good only once
        ' the caller commits.
        Return Delete(h_employee, Nothing, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Key-based delete on a named connection string within the caller's transaction (which may be
    ''' Nothing to run on its own).
    ''' </summary>
    Public Shared Function Delete(ByVal h_employee As h_Employee, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(h_employee, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' Deletes every row matching a raw SQL condition such as "SerStatId = 2". The model passed on
    ''' is Nothing, so criteria must not be empty: with no criteria the worker reads the key from
    ''' the model.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' Criteria-based delete on a named connection string; the same non-empty criteria requirement
    ''' applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    ''' <summary>
    ''' Criteria-based delete inside the caller's transaction; the same non-empty criteria
    ''' requirement applies.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' Worker for all Delete overloads. It builds either a key-based or a criteria-based DELETE,
    ''' binds the key only in the key-based case, and returns the number of rows removed. When
    ''' criteria is given, h_employee is not read at all and may be Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal h_employee As h_Employee, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim cmd As DbCommand
        Dim sb As StringBuilder = New StringBuilder
        ' Starts the statement; the WHERE clause below is always added, so this method never
        ' issues a DELETE without a condition.
        sb.AppendFormat("delete from h_Employee")
        ' Without criteria the row is matched on EmployeeId through a parameter; with criteria the
        ' text is appended as it stands. Example: criteria "EmployeeId > 100" gives "delete from
        ' h_Employee where EmployeeId > 100".
        If String.IsNullOrEmpty(criteria) Then
            sb.AppendFormat(" where EmployeeId =  {0}", db.BuildParameterName("EmployeeId"))
        Else
            sb.AppendFormat(" where {0}", criteria)
        End If
        cmd = db.GetSqlStringCommand(sb.ToString())
        ' The same emptiness test as above decides whether the key parameter is bound, so the text
        ' and the parameter list always agree.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("EmployeeId"), DbType.Int32, h_employee.EmployeeId)
        End If
        ' The row count from ExecuteNonQuery is returned as is; 0 means no row matched and is not
        ' treated as an error.
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(cmd)
            Else
                Return db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing Then
                If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                    cmd.Connection.Close()
                End If
            End If
        End Try
    End Function

    '<summary>
    'Retrieves and maps record(s) from table to an array of h_Employee model object(s) based on the criteria
    '</summary>
    'connectionStringName:Connection string name to be used for connecting to database
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of h_Employee)
        ' Reads every column of h_Employee; the optional criteria is a raw SQL condition appended
        ' after " where ", and when it is empty or Nothing all rows are returned.
        Dim sqlCommand As String = "select * from h_Employee"
        ' Example: criteria "LGAId = 7" produces "select * from h_Employee where LGAId = 7"; the
        ' text is used exactly as given, so it must be valid SQL for this table.
        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand = String.Concat(sqlCommand, " where ", criteria)
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim dataReader As DbDataReader = Nothing
        Try
            ' Runs the text through Enterprise Library's ExecuteReader; the result is cast to
            ' DbDataReader because BuildList takes that type.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            ' The list is built completely while the reader is still open; an empty result gives
            ' an empty list, not Nothing.
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even when BuildList throws part-way through, so the connection
            ' behind it is not left held by an unread reader.
            If (dataReader IsNot Nothing AndAlso (Not dataReader.IsClosed)) Then
                dataReader.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Returns every row of the table, using the default connection string.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of h_Employee)
        Return Retrieve(String.Empty, String.Empty)
    End Function
    ''' <summary>
    ''' Returns rows matching the given condition, using the default connection string.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of h_Employee)
        Return Retrieve(criteria, String.Empty)
    End Function

    '<summary>
    'Retrieves and maps record(s) from table to an array of h_Employee model object(s) based on criteria built with primary keys
    '</summary>
    Public Shared Function RetrieveByKey(ByVal employeeid As Integer, ByVal connectionStringName As String) As h_Employee
        ' The integer key is formatted into the condition, so the text is always a plain number,
        ' for example 42 gives "EmployeeId = 42". Because EmployeeId is the table's generated key,
        ' at most one row is expected.
        Dim objectList As List(Of h_Employee) = Retrieve(String.Format("EmployeeId = {0}", employeeid), connectionStringName)
        ' No matching row returns Nothing, so callers must test the result before using it;
        ' otherwise the first row of the list is returned.
        If objectList.Count = 0 Then
            Return Nothing
        Else
            Return objectList(0)
        End If
    End Function
    ''' <summary>
    ''' Key lookup on the default connection string.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal employeeid As Integer) As h_Employee
        Return RetrieveByKey(employeeid, String.Empty)
    End Function

    ''' <summary>
    ''' Turns each row of an open reader into a new h_Employee and collects them in read order.
    ''' Columns are looked up by name, so the result set must contain every column read here; a
    ''' missing column makes the reader's name lookup fail. The reader is advanced but not closed
    ''' here; Retrieve closes it.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of h_Employee)
        Dim objectList As List(Of h_Employee) = New List(Of h_Employee)
        Dim obj As h_Employee
        ' Read moves to the next row and returns False after the last one, so an empty result
        ' yields an empty list.
        While dataReader.Read()
            obj = New h_Employee
            ' A NULL column is skipped and the property keeps its default for a new h_Employee,
            ' which mirrors how Insert writes Nothing as NULL.
            If Not IsDBNull(dataReader("EmployeeId")) Then
                ' CType converts the boxed database value to the property's type; a column whose
                ' stored type cannot convert to Integer makes this line throw.
                obj.EmployeeId = CType(dataReader("EmployeeId"), Integer)
            End If
            If Not IsDBNull(dataReader("TitleId")) Then
                obj.TitleId = CType(dataReader("TitleId"), Integer)
            End If
            If Not IsDBNull(dataReader("FName")) Then
                obj.FName = CType(dataReader("FName"), String)
            End If
            If Not IsDBNull(dataReader("MName")) Then
                obj.MName = CType(dataReader("MName"), String)
            End If
            If Not IsDBNull(dataReader("LName")) Then
                obj.LName = CType(dataReader("LName"), String)
            End If
            If Not IsDBNull(dataReader("Gender")) Then
                obj.Gender = CType(dataReader("Gender"), Integer)
            End If
            If Not IsDBNull(dataReader("MaritalStatus")) Then
                obj.MaritalStatus = CType(dataReader("MaritalStatus"), Integer)
            End If
            If Not IsDBNull(dataReader("StaffNumber")) Then
                obj.StaffNumber = CType(dataReader("StaffNumber"), String)
            End If
            If Not IsDBNull(dataReader("DesignationId")) Then
                obj.DesignationId = CType(dataReader("DesignationId"), Integer)
            End If
            If Not IsDBNull(dataReader("StepId")) Then
                obj.StepId = CType(dataReader("StepId"), Integer)
            End If
            If Not IsDBNull(dataReader("Dob")) Then
                ' Dates are read into the property as Date; NULL dates were skipped above, so
                ' DateTime.MinValue does not appear here unless it was stored as a real value.
                obj.Dob = CType(dataReader("Dob"), Date)
            End If
            If Not IsDBNull(dataReader("Doj")) Then
                obj.Doj = CType(dataReader("Doj"), Date)
            End If
            If Not IsDBNull(dataReader("Doc")) Then
                obj.Doc = CType(dataReader("Doc"), Date)
            End If
            If Not IsDBNull(dataReader("BloodGroup")) Then
                obj.BloodGroup = CType(dataReader("BloodGroup"), String)
            End If
            If Not IsDBNull(dataReader("PresentAppointmentJoining")) Then
                obj.PresentAppointmentJoining = CType(dataReader("PresentAppointmentJoining"), Date)
            End If
            If Not IsDBNull(dataReader("OrgElementId")) Then
                obj.OrgElementId = CType(dataReader("OrgElementId"), Integer)
            End If
            If Not IsDBNull(dataReader("OrgElementDepartmentId")) Then
                obj.OrgElementDepartmentId = CType(dataReader("OrgElementDepartmentId"), Integer)
            End If
            If Not IsDBNull(dataReader("AddressId")) Then
                obj.AddressId = CType(dataReader("AddressId"), Integer)
            End If
            If Not IsDBNull(dataReader("LGAId")) Then
                obj.LGAId = CType(dataReader("LGAId"), Integer)
            End If
            If Not IsDBNull(dataReader("Nationality")) Then
                obj.Nationality = CType(dataReader("Nationality"), String)
            End If
            If Not IsDBNull(dataReader("SerStatId")) Then
                obj.SerStatId = CType(dataReader("SerStatId"), Integer)
            End If
            If Not IsDBNull(dataReader("PassportNo")) Then
                obj.PassportNo = CType(dataReader("PassportNo"), String)
            End If
            If Not IsDBNull(dataReader("EMailId")) Then
                obj.EMailId = CType(dataReader("EMailId"), String)
            End If
            If Not IsDBNull(dataReader("ContactNo")) Then
                obj.ContactNo = CType(dataReader("ContactNo"), String)
            End If
            If Not IsDBNull(dataReader("BankId")) Then
                obj.BankId = CType(dataReader("BankId"), Integer)
            End If
            If Not IsDBNull(dataReader("NoOfChildren")) Then
                obj.NoOfChildren = CType(dataReader("NoOfChildren"), Integer)
            End If
            If Not IsDBNull(dataReader("NoOfDependents")) Then
                obj.NoOfDependents = CType(dataReader("NoOfDependents"), Integer)
            End If
            If Not IsDBNull(dataReader("AccountNo")) Then
                obj.AccountNo = CType(dataReader("AccountNo"), String)
            End If
            If Not IsDBNull(dataReader("Disability")) Then
                ' Boolean columns are converted with CType, so the database bit value arrives as
                ' True or False.
                obj.Disability = CType(dataReader("Disability"), Boolean)
            End If
            If Not IsDBNull(dataReader("pinno")) Then
                obj.pinno = CType(dataReader("pinno"), String)
            End If
            If Not IsDBNull(dataReader("MaidenName")) Then
                obj.MaidenName = CType(dataReader("MaidenName"), String)
            End If
            If Not IsDBNull(dataReader("pfa")) Then
                obj.pfa = CType(dataReader("pfa"), String)
            End If
            If Not IsDBNull(dataReader("PinAccountNo")) Then
                obj.PinAccountNo = CType(dataReader("PinAccountNo"), String)
            End If
            If Not IsDBNull(dataReader("PlaceofBirth")) Then
                obj.PlaceofBirth = CType(dataReader("PlaceofBirth"), String)
            End If
            If Not IsDBNull(dataReader("TypeOfAppointment")) Then
                obj.TypeOfAppointment = CType(dataReader("TypeOfAppointment"), Boolean)
            End If
            If Not IsDBNull(dataReader("AllowInTraining")) Then
                obj.AllowInTraining = CType(dataReader("AllowInTraining"), Boolean)
            End If
            If Not IsDBNull(dataReader("DrivingLicenseNo")) Then
                obj.DrivingLicenseNo = CType(dataReader("DrivingLicenseNo"), String)
            End If
            If Not IsDBNull(dataReader("NationalIdentityNo")) Then
                obj.NationalIdentityNo = CType(dataReader("NationalIdentityNo"), String)
            End If
            If Not IsDBNull(dataReader("DisabilityRemarks")) Then
                obj.DisabilityRemarks = CType(dataReader("DisabilityRemarks"), String)
            End If
            If Not IsDBNull(dataReader("RetirementDate")) Then
                obj.RetirementDate = CType(dataReader("RetirementDate"), Date)
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                obj.CreatedBy = CType(dataReader("CreatedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                obj.CreatedOn = CType(dataReader("CreatedOn"), Date)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                obj.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                obj.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
            End If
            ' The object is added only after all columns are mapped, so a failure on one column
            ' leaves no half-filled object in the list.
            objectList.Add(obj)
        End While
        Return objectList
    End Function

    ''' <summary>
    ''' Builds an h_Employee for each DataTable row by setting every public property from the column
    ''' of the same name. Each property therefore needs a matching column in dt and a setter;
    ''' otherwise the row lookup or SetValue throws. A table with no rows returns Nothing rather
    ''' than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of h_Employee)
        ' Callers must handle Nothing for an empty table, unlike Retrieve, which returns an empty
        ' list; a dt of Nothing itself makes this line throw.
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim objectList As List(Of h_Employee) = New List(Of h_Employee)
        Dim obj As h_Employee = New h_Employee
        ' The property list is read once from a throwaway instance and reused for every row, since
        ' all rows map to the same type.
        Dim info() As System.Reflection.PropertyInfo = obj.GetType.GetProperties
        For rowCount As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(rowCount)
            ' A fresh object per row is needed; reusing one instance would make every list entry
            ' point to the same object holding the last row's values.
            obj = New h_Employee
            For Each pi As System.Reflection.PropertyInfo In info
                ' DBNull cannot be assigned to a typed property, so it is turned into Nothing,
                ' which leaves a Nullable property without a value and a reference property as
                ' Nothing.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(obj, Nothing, Nothing)
                Else
                    ' The column value is assigned as is through reflection, so the DataTable's
                    ' column types must already match the property types (for example Int32 for a
                    ' Nullable(Of Integer) property).
                    pi.SetValue(obj, dr(pi.Name), Nothing)
                End If
            Next
            objectList.Add(obj)
        Next
        ' Clearing the locals does not affect the returned list, which holds its own references to
        ' the objects.
        obj = Nothing
        info = Nothing
        Return objectList
    End Function
    ''' <summary>
    ''' Builds a DataTable with one column per public property of h_Employee and one row per list
    ''' entry, in list order. Nullable properties become columns of their underlying type, with
    ''' Nothing stored as DBNull. An empty list returns Nothing, and a list of Nothing makes the
    ''' first line throw.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal h_employeeList As List(Of h_Employee)) As DataTable
        ' Callers must treat Nothing as "no rows"; no empty table with columns is returned in that
        ' case.
        If h_employeeList.Count = 0 Then
            Return Nothing
        End If
        ' The column layout is taken from the type of the first element, so every element is read
        ' through that same set of properties.
        Dim info() As System.Reflection.PropertyInfo = h_employeeList(0).GetType.GetProperties
        Dim dt As DataTable = New DataTable
        Dim dr As DataRow
        For propertyCount As Integer = 0 To info.Length - 1
            Dim pi As System.Reflection.PropertyInfo = info(propertyCount)
            ' A DataColumn cannot have a Nullable type, so for a generic property type the type
            ' name is cut down to its argument. Example: "System.Nullable`1[System.Int32]" has "["
            ' at index 17, Substring gives "[System.Int32]", and removing the brackets leaves
            ' "System.Int32", which Type.GetType resolves without throwing and ignoring case.
            If pi.PropertyType.IsGenericType Then
                'Syntax is Nullable`1[System.Int64]
                dt.Columns.Add(New DataColumn(pi.Name, System.Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                ' Non-generic property types such as String are used directly as the column type.
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
        Next
        Dim obj As h_Employee
        For rowCount As Integer = 0 To h_employeeList.Count - 1
            obj = h_employeeList(rowCount)
            ' NewRow creates a row with this table's columns but does not add it; the row joins
            ' the table only at Rows.Add below.
            dr = dt.NewRow
            For Each pi As System.Reflection.PropertyInfo In info
                ' Nothing in a property, including a Nullable without a value, is stored as
                ' DBNull.Value so the column reads as a database-style null.
                If pi.GetValue(obj, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(obj, Nothing)
                End If
            Next
            ' Rows are added in list order, so row n of the table corresponds to element n of the
            ' list.
            dt.Rows.Add(dr)
        Next
        dr = Nothing
        info = Nothing
        ' The table is returned with all columns and rows filled; clearing dr and info above only
        ' drops the local references.
        Return dt
    End Function

End Class
End Namespace
