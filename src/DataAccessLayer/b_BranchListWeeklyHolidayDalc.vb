Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
''' <summary>
''' Shared data-access methods for the b_BranchListWeeklyHoliday table. The class holds no state of
''' its own: every call gets a Database from DatabaseFactory, builds one SQL command, runs it and
''' returns the result.
''' </summary>
Public Class b_BranchListWeeklyHolidayDalc

    Public Shared Sub Insert(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday)
    
        Dim WeeklyHolidayId As Integer = 0
        Insert(b_branchlistweeklyholiday, Nothing, String.Empty, WeeklyHolidayId)
    End Sub

    ''' <summary>
    ''' Same as the simplest overload, except that it uses the named connection string. The new
    ''' identity is not returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal connectionStringName As String)
    
        Dim WeeklyHolidayId As Integer = 0
        Insert(b_branchlistweeklyholiday, Nothing, connectionStringName, WeeklyHolidayId)
    End Sub

    ''' <summary>
    ''' The caller receives the identity of the inserted row through the ByRef WeeklyHolidayId
    ''' argument.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByRef WeeklyHolidayId As Integer)
        Insert(b_branchlistweeklyholiday, Nothing, String.Empty, WeeklyHolidayId)
    End Sub
	
    Public Shared Sub Insert(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal connectionStringName As String, ByRef WeeklyHolidayId As Integer)
	 Insert(b_branchlistweeklyholiday, Nothing, connectionStringName, WeeklyHolidayId)
    End Sub
    
    ''' <summary>
    ''' Runs the insert on the caller's transaction and returns the new identity by reference.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday,ByVal transaction As DbTransaction, ByRef WeeklyHolidayId As Integer)
        Insert(b_branchlistweeklyholiday, transaction, String.Empty, WeeklyHolidayId)
    End Sub

    ''' <summary>
    ''' The new identity is written to a local variable and is not returned.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday,ByVal transaction As DbTransaction, ByVal connectionStringName As String)
    
    	Dim WeeklyHolidayId As Integer = 0
    	Insert(b_branchlistweeklyholiday, transaction, connectionStringName, WeeklyHolidayId)
    End Sub

    Public Shared Sub Insert(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday,ByVal transaction As DbTransaction)
    	Dim WeeklyHolidayId As Integer = 0
        Insert(b_branchlistweeklyholiday, transaction, String.Empty, WeeklyHolidayId)
    End Sub

    ''' <summary>
    ''' Builds one parameterised insert batch that ends in "select scope_identity()". ExecuteScalar
    ''' therefore returns the key generated for this row, and that key is written back through
    ''' WeeklyHolidayId. Every overload above ends up here, so a change to the SQL or the parameters
    ''' applies to all of them.
    ''' </summary>
    Public Shared Sub Insert(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday,ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef WeeklyHolidayId As Integer)
    
        Dim db As Database
        ' A Nothing or empty name falls back to ConfigManager.ConnectionStringName. The same rule
        ' is repeated in Update, Delete and Retrieve.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlQuery As StringBuilder
        Dim paramValue As Object
        
        
        sqlQuery = New StringBuilder
        sqlQuery.Append("insert into b_BranchListWeeklyHoliday(")
        sqlQuery.Append("[BranchListId], [OrgElementId], [WeeklyOffDay], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlQuery.Append(") values( ")
        
        ' BuildParameterName adds the provider's parameter prefix. The parameters added later use
        ' the same call, so their names match these placeholders.
        sqlQuery.AppendFormat("{0}", db.BuildParameterName("BranchListId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("WeeklyOffDay"))        
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlQuery.Append(")")
        ' The select runs in the same batch, so scope_identity returns the identity created by
        ' this insert and not one created by another session.
        sqlQuery.Append(" select scope_identity()")
        
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
        
        ' Insert always sends all seven columns. A property that is Nothing becomes DBNull, which
        ' stores NULL. Update works differently: it skips columns whose property is Nothing.
        If b_branchlistweeklyholiday.BranchListId IsNot Nothing Then
            paramValue =b_branchlistweeklyholiday.BranchListId
        Else
            paramValue = DBNull.Value
        End If
        ' The integer columns have no Integer.MinValue check here, although Update treats that
        ' value as NULL. An Integer.MinValue in the model is therefore inserted as that number.
        db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, paramValue)
        
        If b_branchlistweeklyholiday.OrgElementId IsNot Nothing Then
            paramValue =b_branchlistweeklyholiday.OrgElementId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, paramValue)
        
        If b_branchlistweeklyholiday.WeeklyOffDay IsNot Nothing Then
            paramValue =b_branchlistweeklyholiday.WeeklyOffDay
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("WeeklyOffDay"), DbType.String, paramValue)

        If b_branchlistweeklyholiday.CreatedBy IsNot Nothing Then
            paramValue =b_branchlistweeklyholiday.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)

        ' DateTime.MinValue counts as "not set" and is stored as NULL. For example, a new model
        ' whose CreatedOn was never assigned beyond DateTime.MinValue inserts NULL.
        If b_branchlistweeklyholiday.CreatedOn IsNot Nothing AndAlso b_branchlistweeklyholiday.CreatedOn.Value <> DateTime.MinValue Then
            paramValue =b_branchlistweeklyholiday.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)

        If b_branchlistweeklyholiday.LastModifiedBy IsNot Nothing Then
            paramValue =b_branchlistweeklyholiday.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)

        If b_branchlistweeklyholiday.LastModifiedOn IsNot Nothing AndAlso b_branchlistweeklyholiday.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue =b_branchlistweeklyholiday.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)


        ' With no transaction, the Database object opens its own connection for the call. With a
        ' transaction, the command runs on that transaction's connection.
        Try
        	If transaction Is Nothing Then
            	' CType converts the numeric value returned by scope_identity to Integer.
            	WeeklyHolidayId = CType(db.ExecuteScalar(dbCommand), Integer)
            Else
            	WeeklyHolidayId = CType(db.ExecuteScalar(dbCommand, transaction), Integer)
            End If
            Return
        Catch exp As Exception
            Throw exp
        Finally
            ' The connection is closed only when no transaction was given. A transaction's
            ' connection belongs to the caller and must stay open until the caller commits or
            ' rolls back.
            If (transaction Is Nothing) AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
  	End Sub

    ''' <summary>
    ''' Passes Nothing as the criteria, so the row is matched by the model's WeeklyHolidayId. The
    ''' return value is the number of rows affected.
    ''' </summary>
    Public Shared Function Update(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday) As Integer
        Return Update(b_branchlistweeklyholiday, Nothing, Nothing, string.Empty)
    End Function

    Public Shared Function Update(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal transaction As DbTransaction) As Integer
        Return Update(b_branchlistweeklyholiday, Nothing, transaction, string.Empty)
    End Function

    Public Shared Function Update(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(b_branchlistweeklyholiday, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' When criteria is given, it replaces the key match. The where clause is then exactly this
    ''' text, and the model's WeeklyHolidayId is ignored.
    ''' </summary>
    Public Shared Function Update(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal criteria As String) As Integer
        Return Update(b_branchlistweeklyholiday, criteria, Nothing, string.Empty)
    End Function

    Public Shared Function Update(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(b_branchlistweeklyholiday, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Update(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(b_branchlistweeklyholiday, criteria, transaction, string.Empty)
    End Function

    ''' <summary>
    ''' Only properties that are not Nothing are written, so Nothing means "leave this column
    ''' unchanged". To set a column to NULL, the caller passes Integer.MinValue or DateTime.MinValue
    ''' instead. The result is the number of rows affected, or 0 when there is nothing to set.
    ''' </summary>
    Public Shared Function Update(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim sqlQuery As StringBuilder

        sqlQuery = New StringBuilder

        If b_branchlistweeklyholiday.BranchListId IsNot Nothing Then
            ' A comma is added only after an earlier clause. For example, if only OrgElementId and
            ' CreatedBy are set, the list becomes "OrgElementId = @OrgElementId, CreatedBy =
            ' @CreatedBy" (using SQL Server's prefix).
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("BranchListId = {0}", db.BuildParameterName("BranchListId"))
        End If
        If b_branchlistweeklyholiday.OrgElementId IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
        End If
        If b_branchlistweeklyholiday.WeeklyOffDay IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("WeeklyOffDay = {0}", db.BuildParameterName("WeeklyOffDay"))
        End If
        If b_branchlistweeklyholiday.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If
        If b_branchlistweeklyholiday.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If
        If b_branchlistweeklyholiday.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If
        If b_branchlistweeklyholiday.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
                sqlQuery.Append(", ")
            End If
            sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If


        ' If every property is Nothing, there is no SET list, so the method returns 0 without
        ' running any command.
        If sqlQuery.Length = 0 Then
            Return 0
        End If

        ' Criteria text is added to the SQL exactly as given, with no parameters. A caller
        ' building it from user values must quote and escape them.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat("  where  WeeklyHolidayId = {0}", db.BuildParameterName("WeeklyHolidayId"))

        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        sqlQuery.Insert(0, "update b_BranchListWeeklyHoliday set ")

        Dim dbCommand As DbCommand
        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If b_branchlistweeklyholiday.BranchListId IsNot Nothing Then
            ' Integer.MinValue works as a NULL marker. For example, OrgElementId =
            ' Integer.MinValue produces "OrgElementId = @OrgElementId" with DBNull as the bound
            ' value.
            If b_branchlistweeklyholiday.BranchListId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("BranchListId"), DbType.Int32, b_branchlistweeklyholiday.BranchListId)
            End If
        End If
        If b_branchlistweeklyholiday.OrgElementId IsNot Nothing Then
            If b_branchlistweeklyholiday.OrgElementId.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, b_branchlistweeklyholiday.OrgElementId)
            End If
        End If
        ' WeeklyOffDay has no marker value. Any non-Nothing string, including an empty one, is
        ' written exactly as it is.
        If b_branchlistweeklyholiday.WeeklyOffDay IsNot Nothing Then

            db.AddInParameter(dbCommand, db.BuildParameterName("WeeklyOffDay"), DbType.String, b_branchlistweeklyholiday.WeeklyOffDay)
        End If
        If b_branchlistweeklyholiday.CreatedBy IsNot Nothing Then
            If b_branchlistweeklyholiday.CreatedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, b_branchlistweeklyholiday.CreatedBy)
            End If
        End If
        If b_branchlistweeklyholiday.CreatedOn IsNot Nothing Then
            If b_branchlistweeklyholiday.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_branchlistweeklyholiday.CreatedOn)
            End If
        End If
        If b_branchlistweeklyholiday.LastModifiedBy IsNot Nothing Then
            If b_branchlistweeklyholiday.LastModifiedBy.Value = Integer.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, b_branchlistweeklyholiday.LastModifiedBy)
            End If
        End If
        If b_branchlistweeklyholiday.LastModifiedOn IsNot Nothing Then
            If b_branchlistweeklyholiday.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_branchlistweeklyholiday.LastModifiedOn)
            End If
        End If


        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("WeeklyHolidayId"), DbType.Int32, b_branchlistweeklyholiday.WeeklyHolidayId)

        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                ' The caller's transaction decides whether the change is kept. This method never
                ' commits.
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch exp As Exception
            Throw exp
        Finally
            If (transaction Is Nothing) AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deletes the row whose WeeklyHolidayId matches the model's.
    ''' </summary>
    Public Shared Function Delete(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday) As Integer
        Return Delete(b_branchlistweeklyholiday, Nothing, Nothing, string.Empty)
    End Function

    Public Shared Function Delete(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal transaction As DbTransaction) As Integer
        Return Delete(b_branchlistweeklyholiday, Nothing, transaction, string.Empty)
    End Function

    Public Shared Function Delete(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(b_branchlistweeklyholiday, Nothing, transaction, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String) As Integer
        Return Delete(Nothing, criteria, Nothing, string.Empty)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Delete(Nothing, criteria, transaction, string.Empty)
    End Function


    ''' <summary>
    ''' With criteria, the where clause is exactly that text and any model is ignored. Without
    ''' criteria, the model's WeeklyHolidayId is the only filter. The result is the number of rows
    ''' deleted.
    ''' </summary>
    Public Shared Function Delete(ByVal b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbCommand As DbCommand
        Dim sqlQuery As StringBuilder

        sqlQuery = New StringBuilder
        sqlQuery.AppendFormat("delete from b_BranchListWeeklyHoliday")


        ' An empty criteria string never produces an unfiltered delete, because that case always
        ' binds the key parameter.
        If String.IsNullOrEmpty(criteria) Then
            sqlQuery.AppendFormat(" where WeeklyHolidayId =  {0}", db.BuildParameterName("WeeklyHolidayId"))

        Else
            sqlQuery.AppendFormat(" where {0}", criteria)
        End If

        dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("WeeklyHolidayId"), DbType.Int32, b_branchlistweeklyholiday.WeeklyHolidayId)
        End If

        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch exp As Exception
            Throw exp
        Finally
            ' As in Insert, a caller's transaction keeps its connection open.
            If (transaction Is Nothing) AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Runs "select *", adding " where " plus the criteria text if there is any. Empty criteria
    ''' returns every row. The reader is fully read into a list by BuildList before the Finally
    ''' block closes it.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday)

        Dim sql As String = "select * from b_BranchListWeeklyHoliday"

        If Not String.IsNullOrEmpty(criteria) Then
            sql = sql + " where " + criteria
        End If

        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dr As DbDataReader = Nothing

        Try
            ' This query always runs outside any transaction, because Retrieve has no transaction
            ' parameter.
            dr = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)
            Return BuildList(dr)
        Catch exp As Exception
            Throw exp
        Finally
            ' dr stays Nothing if ExecuteReader fails, and the Nothing test covers that case.
            If Not dr Is Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns every row, using the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday)
        Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' Builds the criteria from the integer key. For example, 42 produces "select * from
    ''' b_BranchListWeeklyHoliday where WeeklyHolidayId = 42". Returns the first row found, or
    ''' Nothing if there is none.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal weeklyholidayid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.b_BranchListWeeklyHoliday
        Dim returnObject = Retrieve(String.Format("WeeklyHolidayId = {0}", weeklyholidayid), connectionStringName)
        If returnObject.Count = 0 Then Return Nothing
        Return returnObject(0)
    End Function

    Public Shared Function RetrieveByKey(ByVal weeklyholidayid As Integer) As Pelravia.Bank.Model.b_BranchListWeeklyHoliday
        Return RetrieveByKey(weeklyholidayid, String.Empty)
    End Function


    ''' <summary>
    ''' Creates one model per reader row. Columns are read by name, so the query must return all
    ''' eight columns listed below, otherwise the reader indexer throws.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday)
        Dim returnList As List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday) = New List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday)

        ' For a NULL column, the If below does nothing, so the property keeps whatever value the
        ' model's constructor gave it.
        While (dataReader.Read())
                  	Dim b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday = New Pelravia.Bank.Model.b_BranchListWeeklyHoliday()
			    
        ' Each CType expects the column's stored type to convert to the target type, such as an
        ' integer column for the Id fields and a text column for WeeklyOffDay.
        If Not IsDBNull(dataReader("WeeklyHolidayId")) Then b_branchlistweeklyholiday.WeeklyHolidayId = CType(dataReader("WeeklyHolidayId"), Integer)  
        If Not IsDBNull(dataReader("BranchListId")) Then b_branchlistweeklyholiday.BranchListId = CType(dataReader("BranchListId"), Integer)  
        If Not IsDBNull(dataReader("OrgElementId")) Then b_branchlistweeklyholiday.OrgElementId = CType(dataReader("OrgElementId"), Integer)  
        If Not IsDBNull(dataReader("WeeklyOffDay")) Then b_branchlistweeklyholiday.WeeklyOffDay = CType(dataReader("WeeklyOffDay"), String)  
        If Not IsDBNull(dataReader("CreatedBy")) Then b_branchlistweeklyholiday.CreatedBy = CType(dataReader("CreatedBy"), Integer)  		    
        If Not IsDBNull(dataReader("CreatedOn")) Then b_branchlistweeklyholiday.CreatedOn = CType(dataReader("CreatedOn"), DateTime)  		    
        If Not IsDBNull(dataReader("LastModifiedBy")) Then b_branchlistweeklyholiday.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)  		    
        If Not IsDBNull(dataReader("LastModifiedOn")) Then b_branchlistweeklyholiday.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)  		    
        
            returnList.Add(b_branchlistweeklyholiday)
        End While

        Return returnList
    End Function

    ''' <summary>
    ''' Maps DataTable rows to models using reflection. Returns Nothing, not an empty list, when the
    ''' table has no rows, so callers must check for Nothing.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If
        
        Dim b_branchlistweeklyholidayList As List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday) = New List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday)
        Dim b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday = New Pelravia.Bank.Model.b_BranchListWeeklyHoliday
        Dim props As PropertyInfo() = b_branchlistweeklyholiday.GetType().GetProperties
        Dim dr As DataRow
        For iter As Integer = 0 To dt.Rows.Count - 1
            dr = dt.Rows(iter)
            b_branchlistweeklyholiday = New Pelravia.Bank.Model.b_BranchListWeeklyHoliday
            'load each property value
            For Each prop As PropertyInfo In props
                ' A DBNull cell sets the property to Nothing.
                If dr(prop.Name) Is DBNull.Value Then
                	prop.SetValue(b_branchlistweeklyholiday,Nothing,Nothing)
				Else
					' SetValue assigns the cell value without converting it, so the column types
					' must already match the property types.
					prop.SetValue(b_branchlistweeklyholiday, dr(prop.Name), Nothing)
                End If
            Next
            b_branchlistweeklyholidayList.Add(b_branchlistweeklyholiday)
        Next
        ' Clearing these locals has no effect on the returned list.
        b_branchlistweeklyholiday  = Nothing
        props = Nothing
        Return b_branchlistweeklyholidayList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property of the first item, and one row per
    ''' model. Returns Nothing for an empty list.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal b_branchlistweeklyholidayList As List(Of Pelravia.Bank.Model.b_BranchListWeeklyHoliday)) As DataTable
        If b_branchlistweeklyholidayList.Count = 0 Then
            Return Nothing
        End If
        Dim props As PropertyInfo() = b_branchlistweeklyholidayList.Item(0).GetType().GetProperties
        Dim b_branchlistweeklyholidayDataTable As DataTable = New DataTable()
        For Each prop As PropertyInfo In props
            'Setting column names as Property names
            'need to handle Nullable Types
         	If (prop.PropertyType.IsGenericType) Then
            	' A DataColumn cannot hold a Nullable type, so the inner type name is taken from
            	' the type's text. For example, "System.Nullable`1[System.Int32]" is cut at "["
            	' and the brackets are removed, leaving "System.Int32". Type.GetType is called
            	' without throwing and ignoring case.
            	b_branchlistweeklyholidayDataTable.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
            	b_branchlistweeklyholidayDataTable.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
            End If
            
        Next
        Dim dr As DataRow
        For Each b_branchlistweeklyholiday As Pelravia.Bank.Model.b_BranchListWeeklyHoliday In b_branchlistweeklyholidayList
            dr = b_branchlistweeklyholidayDataTable.NewRow()
            For Each prop As PropertyInfo In props
                If (prop.GetValue(b_branchlistweeklyholiday, Nothing) Is Nothing) Then
                	dr(prop.Name) = DBNull.Value
                Else
                	dr(prop.Name) = prop.GetValue(b_branchlistweeklyholiday, Nothing)
                End If
            Next
            ' Rows are added in list order, so row i of the table matches item i of the list.
            b_branchlistweeklyholidayDataTable.Rows.Add(dr)
        Next
        dr = Nothing
        props = Nothing
        Return b_branchlistweeklyholidayDataTable
    End Function
End Class
End Namespace
