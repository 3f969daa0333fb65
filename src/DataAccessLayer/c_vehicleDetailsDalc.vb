#Region "Using directives"
Imports System
Imports System.Data
Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.VisualBasic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports System.Reflection
#End Region

Namespace DataAccessLayer
''' <summary>
''' Provides static insert, update, delete and select access to the c_vehicleDetails table, turning
''' a c_vehicleDetails object into parameterised SQL text. Each public overload passes its arguments
''' on to one full-signature method per operation, filling in Nothing, String.Empty or 0 for what
''' the caller left out. An empty connection string name falls back to
''' ConfigManager.ConnectionStringName. When a DbTransaction is given, the command runs on it and
''' its connection is left open for the caller. Reads go through Retrieve and BuildList, which copy
''' columns by name, while ToListOfObjects and ToDataTable convert between lists and DataTables by
''' reflecting over the model's properties; the class keeps no state of its own.
''' </summary>
Public Class c_vehicleDetailsDalc
    ''' <summary>
    ''' These overloads pass the literal 0 for the identity, so the new key is computed but not
    ''' returned to the caller; use an overload with a ByRef VehicleDetailId to receive it.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_vehicledetails As c_vehicleDetails)
        Insert(c_vehicledetails, Nothing, String.Empty, 0)
    End Sub

    Public Shared Sub Insert(ByVal c_vehicledetails As c_vehicleDetails, ByVal connectionStringName As String)
        Insert(c_vehicledetails, Nothing, connectionStringName, 0)
    End Sub

    ''' <summary>
    ''' The caller's variable is passed ByRef down to the full Insert, so after the call it holds
    ''' the identity value of the new row.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_vehicledetails As c_vehicleDetails, ByRef VehicleDetailId As Integer)
        Insert(c_vehicledetails, Nothing, String.Empty, VehicleDetailId)
    End Sub

    Public Shared Sub Insert(ByVal c_vehicledetails As c_vehicleDetails, ByVal connectionStringName As String, ByRef VehicleDetailId As Integer)
        Insert(c_vehicledetails, Nothing, connectionStringName, VehicleDetailId)
    End Sub


    Public Shared Sub Insert(ByVal c_vehicledetails As c_vehicleDetails, ByVal transaction As DbTransaction, ByRef VehicleDetailId As Integer)
        Insert(c_vehicledetails, transaction, String.Empty, VehicleDetailId)
    End Sub

    Public Shared Sub Insert(ByVal c_vehicledetails As c_vehicleDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Insert(c_vehicledetails, transaction, connectionStringName, 0)
    End Sub
    Public Shared Sub Insert(ByVal c_vehicledetails As c_vehicleDetails, ByVal transaction As DbTransaction)
        Insert(c_vehicledetails, transaction, String.Empty, 0)
    End Sub

    ''' <summary>
    ''' Always inserts all eleven columns, so a property left Nothing is written as NULL rather than
    ''' left to any column default. The new identity is read back in the same round trip and stored
    ''' in VehicleDetailId.
    ''' </summary>
    Public Shared Sub Insert(ByVal c_vehicledetails As c_vehicleDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef VehicleDetailId As Integer)
        Dim db As Database
        ' Both Nothing and "" choose the configured default connection, so an explicit name is
        ' needed only for another database.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()

        ' The column list and the values list must stay in the same order and the same count;
        ' adding a column means adding it to both and adding a matching AddInParameter below.
        sqlCommand.Append("insert into c_vehicleDetails")
        sqlCommand.Append("(")
        sqlCommand.Append("[AccountId], [VehicleRegNo], [IsRCBookReceived], [EngineNo], [ChasisNo], [RCBookReturnedDate], [RCBookReturnedRef], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlCommand.Append(") values( ")
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("AccountId"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("VehicleRegNo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("IsRCBookReceived"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("EngineNo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("ChasisNo"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RCBookReturnedDate"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("RCBookReturnedRef"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
        sqlCommand.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
        sqlCommand.Append(")")
        ' Appending "select scope_identity()" to the same batch makes ExecuteScalar return the
        ' identity generated by this insert in this scope, not one made by another session or a
        ' trigger.
        sqlCommand.Append(" select scope_identity()")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


        ' One variable is reused for every column. Each block reassigns it on both branches before
        ' its AddInParameter, so no value can carry over to the next column.
        Dim paramValue As Object
        ' Here Nothing maps to DBNull. Unlike Update, Insert does not treat Int32.MinValue as NULL
        ' for the integer columns, so an AccountId of Int32.MinValue is stored as that number.
        If c_vehicledetails.AccountId IsNot Nothing Then
            paramValue = c_vehicledetails.AccountId
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, paramValue)
        If c_vehicledetails.VehicleRegNo IsNot Nothing Then
            paramValue = c_vehicledetails.VehicleRegNo
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("VehicleRegNo"), DbType.[String], paramValue)
        If c_vehicledetails.IsRCBookReceived IsNot Nothing Then
            paramValue = c_vehicledetails.IsRCBookReceived
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("IsRCBookReceived"), DbType.Boolean, paramValue)
        If c_vehicledetails.EngineNo IsNot Nothing Then
            paramValue = c_vehicledetails.EngineNo
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("EngineNo"), DbType.[String], paramValue)
        If c_vehicledetails.ChasisNo IsNot Nothing Then
            paramValue = c_vehicledetails.ChasisNo
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("ChasisNo"), DbType.[String], paramValue)
        ' A date that is Nothing or DateTime.MinValue becomes NULL. MinValue (year 1) is also
        ' below the range of the SQL Server datetime type, so sending it as a value would fail.
        If c_vehicledetails.RCBookReturnedDate IsNot Nothing AndAlso c_vehicledetails.RCBookReturnedDate.Value <> DateTime.MinValue Then
            paramValue = c_vehicledetails.RCBookReturnedDate
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("RCBookReturnedDate"), DbType.DateTime, paramValue)
        If c_vehicledetails.RCBookReturnedRef IsNot Nothing Then
            paramValue = c_vehicledetails.RCBookReturnedRef
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("RCBookReturnedRef"), DbType.[String], paramValue)
        If c_vehicledetails.CreatedBy IsNot Nothing Then
            paramValue = c_vehicledetails.CreatedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, paramValue)
        If c_vehicledetails.CreatedOn IsNot Nothing AndAlso c_vehicledetails.CreatedOn.Value <> DateTime.MinValue Then
            paramValue = c_vehicledetails.CreatedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, paramValue)
        If c_vehicledetails.LastModifiedBy IsNot Nothing Then
            paramValue = c_vehicledetails.LastModifiedBy
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, paramValue)
        If c_vehicledetails.LastModifiedOn IsNot Nothing AndAlso c_vehicledetails.LastModifiedOn.Value <> DateTime.MinValue Then
            paramValue = c_vehicledetails.LastModifiedOn
        Else
            paramValue = DBNull.Value
        End If
        db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, paramValue)
        ' Catching and rethrowing adds no handling; it is there so the Finally block always runs
        ' whether or not the command fails.
        Try
            If transaction Is Nothing Then
                ' scope_identity() comes back as a decimal, and CInt turns it into the Integer
                ' key; for example 42D becomes 42.
                VehicleDetailId = CInt(db.ExecuteScalar(dbCommand))
            Else
                VehicleDetailId = CInt(db.ExecuteScalar(dbCommand, transaction))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when no transaction was passed in. A caller's
            ' transaction owns its connection, and closing it here would end that transaction's
            ' work.
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' When no criteria is given, the row to change is chosen by the object's VehicleDetailId.
    ''' </summary>
    Public Shared Function Update(ByVal c_vehicledetails As c_vehicleDetails) As Integer
        Return Update(c_vehicledetails, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_vehicledetails As c_vehicleDetails, ByVal transaction As DbTransaction) As Integer
        Return Update(c_vehicledetails, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_vehicledetails As c_vehicleDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Update(c_vehicledetails, Nothing, transaction, connectionStringName)
    End Function


    Public Shared Function Update(ByVal c_vehicledetails As c_vehicleDetails, ByVal criteria As String) As Integer
        Return Update(c_vehicledetails, criteria, Nothing, String.Empty)
    End Function

    Public Shared Function Update(ByVal c_vehicledetails As c_vehicleDetails, ByVal criteria As String, ByVal connectionStringName As String) As Integer
        Return Update(c_vehicledetails, criteria, Nothing, connectionStringName)
    End Function


    Public Shared Function Update(ByVal c_vehicledetails As c_vehicleDetails, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
        Return Update(c_vehicledetails, criteria, transaction, String.Empty)
    End Function

    ''' <summary>
    ''' Builds a SET clause from only the properties that are not Nothing, so Update changes just
    ''' those columns. It returns the number of rows affected, or 0 without any database call when
    ''' nothing is set.
    ''' </summary>
    Public Shared Function Update(ByVal c_vehicledetails As c_vehicleDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()

        ' The SET list is built first and the "update ... set" prefix is put in front later, so
        ' the builder being empty means no column has been added yet.
        If c_vehicledetails.AccountId IsNot Nothing Then
            ' This emptiness test puts the comma before every column except the first. For
            ' example, with only VehicleRegNo and LastModifiedOn set, the text becomes
            ' "VehicleRegNo = @VehicleRegNo, LastModifiedOn = @LastModifiedOn" (SQL Server names
            ' with the '@' prefix).
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))

        End If
        If c_vehicledetails.VehicleRegNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("VehicleRegNo = {0}", db.BuildParameterName("VehicleRegNo"))

        End If
        If c_vehicledetails.IsRCBookReceived IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("IsRCBookReceived = {0}", db.BuildParameterName("IsRCBookReceived"))

        End If
        If c_vehicledetails.EngineNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("EngineNo = {0}", db.BuildParameterName("EngineNo"))

        End If
        If c_vehicledetails.ChasisNo IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("ChasisNo = {0}", db.BuildParameterName("ChasisNo"))

        End If
        ' A date set to DateTime.MinValue still enters the SET list here; the parameter pass below
        ' turns it into NULL. Setting MinValue is therefore how a caller clears a date column
        ' through Update.
        If c_vehicledetails.RCBookReturnedDate IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("RCBookReturnedDate = {0}", db.BuildParameterName("RCBookReturnedDate"))

        End If
        If c_vehicledetails.RCBookReturnedRef IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("RCBookReturnedRef = {0}", db.BuildParameterName("RCBookReturnedRef"))

        End If
        If c_vehicledetails.CreatedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))

        End If
        If c_vehicledetails.CreatedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))

        End If
        If c_vehicledetails.LastModifiedBy IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))

        End If
        If c_vehicledetails.LastModifiedOn IsNot Nothing Then
            If Not String.IsNullOrEmpty(sqlCommand.ToString()) Then
                sqlCommand.Append(", ")
            End If

            sqlCommand.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))

        End If


        ' An object with every property Nothing gives an empty SET list. Returning 0 avoids
        ' sending an "update ... set where ..." statement with no columns.
        If sqlCommand.Length = 0 Then
            Return 0
        End If

        ' Without criteria, the key parameter is added further down from the object's
        ' VehicleDetailId. With criteria, its text is placed after "where" exactly as given and
        ' may match any number of rows.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat("  where  VehicleDetailId = {0}", db.BuildParameterName("VehicleDetailId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If


        ' Prefixing at index 0 after the WHERE clause is in place gives, for example, "update
        ' c_vehicleDetails set VehicleRegNo = @VehicleRegNo  where  VehicleDetailId =
        ' @VehicleDetailId".
        sqlCommand.Insert(0, "update c_vehicleDetails set ")
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())


        ' This second pass must use the same Nothing tests as the SET-building pass above. Each
        ' placeholder written there needs exactly one parameter with the same name here.
        If c_vehicledetails.AccountId IsNot Nothing Then
            ' For the integer columns, Int32.MinValue works as the request for NULL, since Nothing
            ' already means "leave the column unchanged".
            If c_vehicledetails.AccountId.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("AccountId"), DbType.Int32, c_vehicledetails.AccountId)
            End If
        End If
        ' String columns have no marker value. Nothing means skip, so Update can change these
        ' columns but cannot set them to NULL.
        If c_vehicledetails.VehicleRegNo IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("VehicleRegNo"), DbType.[String], c_vehicledetails.VehicleRegNo)
        End If
        If c_vehicledetails.IsRCBookReceived IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("IsRCBookReceived"), DbType.Boolean, c_vehicledetails.IsRCBookReceived)
        End If
        If c_vehicledetails.EngineNo IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("EngineNo"), DbType.[String], c_vehicledetails.EngineNo)
        End If
        If c_vehicledetails.ChasisNo IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("ChasisNo"), DbType.[String], c_vehicledetails.ChasisNo)
        End If
        If c_vehicledetails.RCBookReturnedDate IsNot Nothing Then
            If c_vehicledetails.RCBookReturnedDate.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("RCBookReturnedDate"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("RCBookReturnedDate"), DbType.DateTime, c_vehicledetails.RCBookReturnedDate)
            End If
        End If
        If c_vehicledetails.RCBookReturnedRef IsNot Nothing Then
            db.AddInParameter(dbCommand, db.BuildParameterName("RCBookReturnedRef"), DbType.[String], c_vehicledetails.RCBookReturnedRef)
        End If
        If c_vehicledetails.CreatedBy IsNot Nothing Then
            If c_vehicledetails.CreatedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, c_vehicledetails.CreatedBy)
            End If
        End If
        If c_vehicledetails.CreatedOn IsNot Nothing Then
            If c_vehicledetails.CreatedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, c_vehicledetails.CreatedOn)
            End If
        End If
        If c_vehicledetails.LastModifiedBy IsNot Nothing Then
            If c_vehicledetails.LastModifiedBy.Value = Int32.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, c_vehicledetails.LastModifiedBy)
            End If
        End If
        If c_vehicledetails.LastModifiedOn IsNot Nothing Then
            If c_vehicledetails.LastModifiedOn.Value = DateTime.MinValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, c_vehicledetails.LastModifiedOn)
            End If
        End If


        ' The key parameter is added only in the no-criteria case, which matches the placeholder
        ' written into the WHERE clause above.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("VehicleDetailId"), DbType.Int32, c_vehicledetails.VehicleDetailId)
        End If
        ' The Try, Catch and Finally follow the same pattern as Insert. The connection is closed
        ' here only when no caller transaction owns it.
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
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' With no criteria, the full Delete reads VehicleDetailId from this object, so the object must
    ''' not be Nothing.
    ''' </summary>
    Public Shared Function Delete(ByVal c_vehicledetails As c_vehicleDetails) As Integer
        Return Delete(c_vehicledetails, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_vehicledetails As c_vehicleDetails, ByVal transaction As DbTransaction) As Integer
        Return Delete(c_vehicledetails, Nothing, transaction, String.Empty)
    End Function

    Public Shared Function Delete(ByVal c_vehicledetails As c_vehicleDetails, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Return Delete(c_vehicledetails, Nothing, transaction, connectionStringName)
    End Function

    ''' <summary>
    ''' These overloads pass Nothing for the object, so the criteria must be non-empty. An empty
    ''' criteria would make the full Delete read VehicleDetailId from Nothing and throw.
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
    ''' Deletes the row keyed by the object's VehicleDetailId, or every row matching criteria, and
    ''' returns the affected-row count.
    ''' </summary>
    Public Shared Function Delete(ByVal c_vehicledetails As c_vehicleDetails, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If


        Dim dbCommand As DbCommand
        Dim sqlCommand As New StringBuilder()
        sqlCommand.AppendFormat("delete from c_vehicleDetails")

        ' When criteria is given, the object is ignored and the criteria text is used verbatim as
        ' the WHERE condition.
        If String.IsNullOrEmpty(criteria) Then
            sqlCommand.AppendFormat(" where VehicleDetailId =  {0}", db.BuildParameterName("VehicleDetailId"))
        Else
            sqlCommand.AppendFormat(" where {0}", criteria)
        End If
        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString())

        ' This must use the same test as the WHERE clause above so that the placeholder and the
        ' parameter appear together.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(dbCommand, db.BuildParameterName("VehicleDetailId"), DbType.Int32, c_vehicledetails.VehicleDetailId)
        End If
        Try
            If transaction Is Nothing Then
                Return db.ExecuteNonQuery(dbCommand)
            Else
                Return db.ExecuteNonQuery(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If (transaction Is Nothing) AndAlso (Not dbCommand.Connection Is Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                dbCommand.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Builds "select * from c_vehicleDetails", adding " where " plus the criteria text when
    ''' criteria is non-empty, and returns every matching row as a list. The list is empty, not
    ''' Nothing, when no rows match.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of c_vehicleDetails)

        Dim sqlCommand As String = "select * from c_vehicleDetails"
        If Not String.IsNullOrEmpty(criteria) Then
            ' Criteria is joined to the SQL as plain text. For example, "AccountId = 5" gives
            ' "select * from c_vehicleDetails where AccountId = 5".
            sqlCommand += " where " + criteria
        End If
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As IDataReader = Nothing
        Try
            ' The reader is built from the query text with no parameters. BuildList consumes it
            ' fully before Finally closes it.
            dataReader = db.ExecuteReader(CommandType.Text, sqlCommand)
            Return BuildList(dataReader)
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed here and not in BuildList, so it is released even when mapping
            ' a row throws.
            If (dataReader IsNot Nothing) AndAlso (Not dataReader.IsClosed) Then
                dataReader.Close()
            End If
        End Try
    End Function

    Public Shared Function Retrieve() As List(Of c_vehicleDetails)
        Return Retrieve(String.Empty, String.Empty)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of c_vehicleDetails)
        Return Retrieve(criteria, String.Empty)
    End Function


    ''' <summary>
    ''' Reuses Retrieve with the key formatted into the criteria. For example, 7 becomes
    ''' "VehicleDetailId = 7", and the first row found is returned, or Nothing when there is none.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal vehicledetailid As Integer, ByVal connectionStringName As String) As c_vehicleDetails
        Dim c_vehicledetailsList As List(Of c_vehicleDetails) = Retrieve(String.Format("VehicleDetailId = {0}", vehicledetailid), connectionStringName)

        If c_vehicledetailsList.Count = 0 Then
            Return Nothing
        Else
            Return c_vehicledetailsList(0)
        End If
    End Function

    Public Shared Function RetrieveByKey(ByVal vehicledetailid As Integer) As c_vehicleDetails
        Return RetrieveByKey(vehicledetailid, String.Empty)
    End Function


    ''' <summary>
    ''' Maps each reader row to a new c_vehicleDetails by column name, so the query must return
    ''' every column read here; select * provides them.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of c_vehicleDetails)
        Dim c_vehicledetailsList As New List(Of c_vehicleDetails)()
        While dataReader.Read()
            Dim c_vehicledetails As New c_vehicleDetails()
            ' A NULL column is skipped, so the property keeps whatever value a new
            ' c_vehicleDetails starts with.
            If Not IsDBNull(dataReader("VehicleDetailId")) Then
                ' DirectCast needs the boxed value to be exactly the named type. A column that
                ' comes back as another type, such as bigint for Int32, throws
                ' InvalidCastException.
                c_vehicledetails.VehicleDetailId = DirectCast(dataReader("VehicleDetailId"), Int32)
            End If
            If Not IsDBNull(dataReader("AccountId")) Then
                c_vehicledetails.AccountId = DirectCast(dataReader("AccountId"), Int32)
            End If
            If Not IsDBNull(dataReader("VehicleRegNo")) Then
                c_vehicledetails.VehicleRegNo = DirectCast(dataReader("VehicleRegNo"), [String])
            End If
            If Not IsDBNull(dataReader("IsRCBookReceived")) Then
                c_vehicledetails.IsRCBookReceived = DirectCast(dataReader("IsRCBookReceived"), [Boolean])
            End If
            If Not IsDBNull(dataReader("EngineNo")) Then
                c_vehicledetails.EngineNo = DirectCast(dataReader("EngineNo"), [String])
            End If
            If Not IsDBNull(dataReader("ChasisNo")) Then
                c_vehicledetails.ChasisNo = DirectCast(dataReader("ChasisNo"), [String])
            End If
            If Not IsDBNull(dataReader("RCBookReturnedDate")) Then
                c_vehicledetails.RCBookReturnedDate = DirectCast(dataReader("RCBookReturnedDate"), DateTime)
            End If
            If Not IsDBNull(dataReader("RCBookReturnedRef")) Then
                c_vehicledetails.RCBookReturnedRef = DirectCast(dataReader("RCBookReturnedRef"), [String])
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                c_vehicledetails.CreatedBy = DirectCast(dataReader("CreatedBy"), Int32)
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                c_vehicledetails.CreatedOn = DirectCast(dataReader("CreatedOn"), DateTime)
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                c_vehicledetails.LastModifiedBy = DirectCast(dataReader("LastModifiedBy"), Int32)
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                c_vehicledetails.LastModifiedOn = DirectCast(dataReader("LastModifiedOn"), DateTime)
            End If


            c_vehicledetailsList.Add(c_vehicledetails)
        End While
        Return c_vehicledetailsList
    End Function


    ''' <summary>
    ''' Returns Nothing rather than an empty list for a table with no rows. Every public property of
    ''' c_vehicleDetails must have a column of the same name, or the DataRow indexer throws.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of c_vehicleDetails)
        If dt.Rows.Count = 0 Then
            Return Nothing
        End If

        Dim c_vehicledetailsList As New List(Of c_vehicleDetails)()
        Dim c_vehicledetails As New c_vehicleDetails()
        ' The property array is read once from a throwaway instance and reused for every row,
        ' because all rows map to the same type.
        Dim c_vehicledetailsProperties As PropertyInfo() = DirectCast(c_vehicledetails, Object).[GetType]().GetProperties()

        For it As Integer = 0 To dt.Rows.Count - 1
            Dim dr As DataRow = dt.Rows(it)
            c_vehicledetails = New c_vehicleDetails()
            For Each pi As PropertyInfo In c_vehicledetailsProperties
                ' DBNull becomes Nothing, and any other value is assigned as stored. The column's
                ' type must therefore be assignable to the property's type, or SetValue throws.
                If dr(pi.Name) Is DBNull.Value Then
                    pi.SetValue(c_vehicledetails, Nothing, Nothing)
                Else
                    pi.SetValue(c_vehicledetails, dr(pi.Name), Nothing)
                End If
            Next
            c_vehicledetailsList.Add(c_vehicledetails)
        Next

        c_vehicledetails = Nothing
        c_vehicledetailsProperties = Nothing

        Return c_vehicledetailsList
    End Function

    ''' <summary>
    ''' Builds a DataTable with one column per public property and one row per list item. It returns
    ''' Nothing for an empty list because the property set is taken from the first item.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal c_vehicledetailsList As List(Of c_vehicleDetails)) As DataTable
        If c_vehicledetailsList.Count = 0 Then
            Return Nothing
        End If


        ' Properties come from the first item's runtime type. All items are then read with that
        ' same property list, so they must share that type.
        Dim c_vehicledetailsProperties As PropertyInfo() = DirectCast(c_vehicledetailsList(0), Object).[GetType]().GetProperties()
        Dim dt As New DataTable()
        Dim index As Integer = 0
        While index < c_vehicledetailsProperties.Length
            Dim pi As PropertyInfo = c_vehicledetailsProperties(index)
            ' A generic property type such as Nullable(Of Integer) cannot be a DataColumn type, so
            ' its type argument is used instead.
            If pi.PropertyType.IsGenericType Then
                ' The type argument is cut out of the type's name. For example,
                ' "System.Nullable`1[System.Int32]" gives "[System.Int32]", then "System.Int32"
                ' once the brackets are removed, and GetType resolves it case-insensitively
                ' without throwing.
                dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
            End If
            index += 1
        End While

        Dim dr As DataRow
        Dim index2 As Integer = 0
        While index2 < c_vehicledetailsList.Count
            dr = dt.NewRow()
            Dim c_vehicledetails As c_vehicleDetails = c_vehicledetailsList(index2)
            For Each pi As PropertyInfo In c_vehicledetailsProperties
                ' A property whose value is Nothing is stored as DBNull, which is the reverse of
                ' the DBNull-to-Nothing rule in ToListOfObjects.
                If pi.GetValue(c_vehicledetails, Nothing) Is Nothing Then
                    dr(pi.Name) = DBNull.Value
                Else
                    dr(pi.Name) = pi.GetValue(c_vehicledetails, Nothing)
                End If
            Next
            dt.Rows.Add(dr)
            index2 += 1
        End While

        dr = Nothing
        c_vehicledetailsProperties = Nothing

        Return dt
    End Function

End Class

End Namespace
