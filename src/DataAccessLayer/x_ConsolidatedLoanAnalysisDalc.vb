Option Strict On
Option Explicit On
Option Infer On

Imports Pelravia.Bank.Model




Imports System.Text
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Reflection ' for access to properties

Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
''' <summary>
''' Shared helpers that move x_ConsolidatedLoanAnalysis records between the
''' x_ConsolidatedLoanAnalysis table, lists of model objects and DataTables. No state is kept
''' between calls: each call builds its own Database from a connection string name.
''' </summary>
Public Class x_ConsolidatedLoanAnalysisDalc

#Region "Insert"
    ''' <summary>
    ''' Each shorter Insert overload forwards to the four-argument Insert. Nothing stands in for "no
    ''' transaction" and String.Empty stands in for "use the configured default connection".
    ''' </summary>
    Public Shared Sub Insert(ByVal x_consolidatedloananalysis As x_ConsolidatedLoanAnalysis)

        Insert(x_consolidatedloananalysis, Nothing, String.Empty)

    End Sub

    Public Shared Sub Insert(ByVal x_consolidatedloananalysis As x_ConsolidatedLoanAnalysis, ByVal connectionStringName As String)

        Insert(x_consolidatedloananalysis, Nothing, connectionStringName)

    End Sub

    Public Shared Sub Insert(ByVal x_consolidatedloananalysis As x_ConsolidatedLoanAnalysis, ByVal transaction As DbTransaction)

        Insert(x_consolidatedloananalysis, transaction, String.Empty)

    End Sub

    ''' <summary>
    ''' Builds a parameterized INSERT for all fifteen columns and binds one parameter per column
    ''' from the matching property, sending unset values as NULL. It then runs the command either on
    ''' its own connection or inside the caller's transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal x_consolidatedloananalysis As x_ConsolidatedLoanAnalysis, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

        ' Define the database object
        Dim db As Database

        ' IsNullOrEmpty sends both Nothing and "" to the default name from ConfigManager, so the
        ' overloads that pass String.Empty always reach this branch.
        If String.IsNullOrEmpty(connectionStringName) Then

            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)

        Else

            db = DatabaseFactory.CreateDatabase(connectionStringName)

        End If

        Dim dbCommand As DbCommand

        Dim sqlCommand As New StringBuilder

        sqlCommand.Append("insert into x_ConsolidatedLoanAnalysis(")

        ' Column order here must match the order of the placeholders appended below, because
        ' VALUES pairs columns with placeholders by position. The AddInParameter calls are matched
        ' by name, so their order does not matter.
        sqlCommand.Append("[NPAMasterId], [ClassificationOfAssets], [NoOfAccounts], [AmountOutstanding], [PerOfCol3ToTotal], [ProvReqToMadePer], [ProvReqToMadeAmt], [ExistProvAtTheBegOfYear], [ProvMadeDuringTheYear], [TotalProvAtTheEndOfYear], [OrgElementId], [CreatedBy], [CreatedOn], [ModifiedBy], [ModifiedOn]")

        sqlCommand.Append(") values( ")

        ' BuildParameterName adds the provider's parameter prefix, so for a SQL Server database
        ' "NPAMasterId" becomes "@NPAMasterId". The same call is used again when binding, so the
        ' placeholder and the parameter names always agree.
        sqlCommand.AppendFormat("{0}", db.BuildParameterName("NPAMasterId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ClassificationOfAssets"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("NoOfAccounts"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("AmountOutstanding"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("PerOfCol3ToTotal"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ProvReqToMadePer"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ProvReqToMadeAmt"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ExistProvAtTheBegOfYear"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ProvMadeDuringTheYear"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("TotalProvAtTheEndOfYear"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("OrgElementId"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ModifiedBy"))
        sqlCommand.AppendFormat(", {0}", db.BuildParameterName("ModifiedOn"))

        sqlCommand.Append(")")

        dbCommand = db.GetSqlStringCommand(sqlCommand.ToString)

        ' tmpValue is reused for every column. Each property is checked first and Nothing is
        ' turned into DBNull.Value, because a parameter whose value is left at Nothing is not sent
        ' as SQL NULL.
        Dim tmpValue As Object

        If x_consolidatedloananalysis.NPAMasterId Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.NPAMasterId
        End If

        ' The DbType given here decides how the value is sent, so it must stay compatible with
        ' both the property's type and the column's type when either one changes.
        db.AddInParameter(dbCommand, db.BuildParameterName("NPAMasterId"), DbType.Int32, tmpValue)

        If x_consolidatedloananalysis.ClassificationOfAssets Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.ClassificationOfAssets
        End If

        ' ClassificationOfAssets is the only text column, and it is bound as DbType.String.
        db.AddInParameter(dbCommand, db.BuildParameterName("ClassificationOfAssets"), DbType.String, tmpValue)

        If x_consolidatedloananalysis.NoOfAccounts Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.NoOfAccounts
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("NoOfAccounts"), DbType.Int32, tmpValue)

        If x_consolidatedloananalysis.AmountOutstanding Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.AmountOutstanding
        End If

        ' The amount and percentage columns are all bound as DbType.Decimal, from this column
        ' through TotalProvAtTheEndOfYear.
        db.AddInParameter(dbCommand, db.BuildParameterName("AmountOutstanding"), DbType.Decimal, tmpValue)

        If x_consolidatedloananalysis.PerOfCol3ToTotal Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.PerOfCol3ToTotal
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("PerOfCol3ToTotal"), DbType.Decimal, tmpValue)

        If x_consolidatedloananalysis.ProvReqToMadePer Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.ProvReqToMadePer
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ProvReqToMadePer"), DbType.Decimal, tmpValue)

        If x_consolidatedloananalysis.ProvReqToMadeAmt Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.ProvReqToMadeAmt
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ProvReqToMadeAmt"), DbType.Decimal, tmpValue)

        If x_consolidatedloananalysis.ExistProvAtTheBegOfYear Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.ExistProvAtTheBegOfYear
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ExistProvAtTheBegOfYear"), DbType.Decimal, tmpValue)

        If x_consolidatedloananalysis.ProvMadeDuringTheYear Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.ProvMadeDuringTheYear
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ProvMadeDuringTheYear"), DbType.Decimal, tmpValue)

        If x_consolidatedloananalysis.TotalProvAtTheEndOfYear Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.TotalProvAtTheEndOfYear
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("TotalProvAtTheEndOfYear"), DbType.Decimal, tmpValue)

        If x_consolidatedloananalysis.OrgElementId Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.OrgElementId
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, tmpValue)

        If x_consolidatedloananalysis.CreatedBy Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.CreatedBy
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, tmpValue)

        If x_consolidatedloananalysis.CreatedOn Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.CreatedOn
        End If

        ' The CreatedOn and ModifiedOn timestamps are taken from the object exactly as given.
        ' Nothing here fills them in, so a caller that leaves them unset stores NULL.
        db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, tmpValue)

        If x_consolidatedloananalysis.ModifiedBy Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.ModifiedBy
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedBy"), DbType.Int32, tmpValue)

        If x_consolidatedloananalysis.ModifiedOn Is Nothing Then
            tmpValue = System.DBNull.Value
        Else
            tmpValue = x_consolidatedloananalysis.ModifiedOn
        End If

        db.AddInParameter(dbCommand, db.BuildParameterName("ModifiedOn"), DbType.DateTime, tmpValue)

        ' ExecuteScalar's result is ignored, so the insert reports nothing back to the caller. A
        ' failed statement surfaces only as an exception.
        Try
            ' Without a transaction, Enterprise Library opens and closes its own connection. With
            ' a transaction, the command runs on that transaction's connection.
            If (transaction Is Nothing) Then
                db.ExecuteScalar(dbCommand)
            Else
                db.ExecuteScalar(dbCommand, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' close the connection
            If (transaction Is Nothing) Then
                ' The connection is closed only when no transaction was passed. Closing a
                ' transaction's connection here would end the work the caller still has to commit
                ' or roll back.
                If (dbCommand.Connection IsNot Nothing) AndAlso (dbCommand.Connection.State = ConnectionState.Open) Then
                    dbCommand.Connection.Close()
                End If
            End If
        End Try

    End Sub

#End Region

#Region "Retrieve"

    ''' <summary>
    ''' criteria is appended as raw SQL text after " where ". For example, "OrgElementId = 5" gives
    ''' "select * from x_ConsolidatedLoanAnalysis where OrgElementId = 5". Nothing or "" returns
    ''' every row, and an empty connectionStringName uses the configured default.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_ConsolidatedLoanAnalysis)

        Dim sqlCommand As String = "select * from x_ConsolidatedLoanAnalysis"

        If Not String.IsNullOrEmpty(criteria) Then
            sqlCommand += " where " & criteria
        End If

        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing

        Try
            ' BuildList reads the reader to the end before Return completes, so the list is fully
            ' built before the Finally block closes the reader.
            dataReader = CType(db.ExecuteReader(CommandType.Text, sqlCommand), DbDataReader)
            Return (BuildList(dataReader))
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed even when BuildList throws part way through, and the check
            ' avoids closing it a second time.
            If ((dataReader IsNot Nothing) AndAlso (Not (dataReader.IsClosed))) Then
                dataReader.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Returns every row over the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of x_ConsolidatedLoanAnalysis)

        Retrieve = Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' Filters by raw SQL criteria over the default connection.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_ConsolidatedLoanAnalysis)

        Retrieve = Retrieve(criteria, String.Empty)

    End Function

    ''' <summary>
    ''' Makes one new object per row, looking up columns by name, so the column order from "select
    ''' *" does not matter. A column that is missing from the result makes Item throw. An empty
    ''' result gives an empty list, not Nothing.
    ''' </summary>
    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_ConsolidatedLoanAnalysis)

        Dim x_ConsolidatedLoanAnalysisList As New List(Of x_ConsolidatedLoanAnalysis)

        Dim x_consolidatedloananalysis As x_ConsolidatedLoanAnalysis

        Do While dataReader.Read()

            x_consolidatedloananalysis = New x_ConsolidatedLoanAnalysis()

            ' A DBNull column is skipped, so that property keeps whatever the new object started
            ' with. Each other value goes through CInt, CStr, CDec or CDate, which throw if the
            ' column holds a value they cannot convert.
            If (Not (dataReader.Item("NPAMasterId") Is DBNull.Value)) Then x_consolidatedloananalysis.NPAMasterId = CInt(dataReader.Item("NPAMasterId"))
            If (Not (dataReader.Item("ClassificationOfAssets") Is DBNull.Value)) Then x_consolidatedloananalysis.ClassificationOfAssets = CStr(dataReader.Item("ClassificationOfAssets"))
            If (Not (dataReader.Item("NoOfAccounts") Is DBNull.Value)) Then x_consolidatedloananalysis.NoOfAccounts = CInt(dataReader.Item("NoOfAccounts"))
            If (Not (dataReader.Item("AmountOutstanding") Is DBNull.Value)) Then x_consolidatedloananalysis.AmountOutstanding = CDec(dataReader.Item("AmountOutstanding"))
            If (Not (dataReader.Item("PerOfCol3ToTotal") Is DBNull.Value)) Then x_consolidatedloananalysis.PerOfCol3ToTotal = CDec(dataReader.Item("PerOfCol3ToTotal"))
            If (Not (dataReader.Item("ProvReqToMadePer") Is DBNull.Value)) Then x_consolidatedloananalysis.ProvReqToMadePer = CDec(dataReader.Item("ProvReqToMadePer"))
            If (Not (dataReader.Item("ProvReqToMadeAmt") Is DBNull.Value)) Then x_consolidatedloananalysis.ProvReqToMadeAmt = CDec(dataReader.Item("ProvReqToMadeAmt"))
            If (Not (dataReader.Item("ExistProvAtTheBegOfYear") Is DBNull.Value)) Then x_consolidatedloananalysis.ExistProvAtTheBegOfYear = CDec(dataReader.Item("ExistProvAtTheBegOfYear"))
            If (Not (dataReader.Item("ProvMadeDuringTheYear") Is DBNull.Value)) Then x_consolidatedloananalysis.ProvMadeDuringTheYear = CDec(dataReader.Item("ProvMadeDuringTheYear"))
            If (Not (dataReader.Item("TotalProvAtTheEndOfYear") Is DBNull.Value)) Then x_consolidatedloananalysis.TotalProvAtTheEndOfYear = CDec(dataReader.Item("TotalProvAtTheEndOfYear"))
            If (Not (dataReader.Item("OrgElementId") Is DBNull.Value)) Then x_consolidatedloananalysis.OrgElementId = CInt(dataReader.Item("OrgElementId"))
            If (Not (dataReader.Item("CreatedBy") Is DBNull.Value)) Then x_consolidatedloananalysis.CreatedBy = CInt(dataReader.Item("CreatedBy"))
            If (Not (dataReader.Item("CreatedOn") Is DBNull.Value)) Then x_consolidatedloananalysis.CreatedOn = CDate(dataReader.Item("CreatedOn"))
            If (Not (dataReader.Item("ModifiedBy") Is DBNull.Value)) Then x_consolidatedloananalysis.ModifiedBy = CInt(dataReader.Item("ModifiedBy"))
            If (Not (dataReader.Item("ModifiedOn") Is DBNull.Value)) Then x_consolidatedloananalysis.ModifiedOn = CDate(dataReader.Item("ModifiedOn"))

            ' Rows are added in the order the reader returns them. No ORDER BY is added, so that
            ' order is whatever the database gives.
            x_ConsolidatedLoanAnalysisList.Add(x_consolidatedloananalysis)

        Loop

        Return (x_ConsolidatedLoanAnalysisList)

    End Function

#End Region

#Region "ToList And ToDataTable"

    ''' <summary>
    ''' Fills every public property of the model, matched by name to a column of dt. Each property
    ''' therefore needs a same-named column, and each value must already suit its property's type,
    ''' because it is assigned through reflection without conversion. A table with zero rows returns
    ''' Nothing rather than an empty list.
    ''' </summary>
    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_ConsolidatedLoanAnalysis)

        'checking for rows whether it has or not
        If (dt.Rows.Count = 0) Then

            Return Nothing

        End If

        Dim x_consolidatedloananalysisList As New List(Of x_ConsolidatedLoanAnalysis)

        ' This first instance is only used to read the property list once. Each row gets its own
        ' fresh object below.
        Dim x_consolidatedloananalysis As New x_ConsolidatedLoanAnalysis()

        Dim properties() As PropertyInfo = x_consolidatedloananalysis.GetType().GetProperties

        Dim dr As DataRow

        For Each dr In dt.Rows

            ' A new object per row keeps the list entries from all pointing at one shared
            ' instance.
            x_consolidatedloananalysis = New x_ConsolidatedLoanAnalysis()

            For Each pi As PropertyInfo In properties

                'this will check any of the field having dbnull value then it assigns null value to 
                'coresponding property of the class
                If (dr(pi.Name) Is DBNull.Value) Then

                    ' Passing Nothing to SetValue leaves a Nullable property without a value, so
                    ' SQL NULL becomes an unset property.
                    pi.SetValue(x_consolidatedloananalysis, Nothing, Nothing)

                Else

                    pi.SetValue(x_consolidatedloananalysis, dr(pi.Name), Nothing)

                End If


            Next

            x_consolidatedloananalysisList.Add(x_consolidatedloananalysis)

        Next

        ' Clearing the locals only drops the references. The returned list is not affected.
        x_consolidatedloananalysis = Nothing
        properties = Nothing

        Return (x_consolidatedloananalysisList)

    End Function

    ''' <summary>
    ''' Builds one column per public property of the first item and one row per item, in list order.
    ''' An empty list returns Nothing, and a Nothing list throws when Count is read.
    ''' </summary>
    Public Shared Function ToDataTable(ByVal x_consolidatedloananalysisList As List(Of x_ConsolidatedLoanAnalysis)) As DataTable

        'checking for the list count
        If (x_consolidatedloananalysisList.Count = 0) Then

            Return Nothing

        End If

        ' Columns come from the runtime type of the first item only. Later items are read with
        ' these same PropertyInfo objects, so all items must be of that type.
        Dim properties() As PropertyInfo = x_consolidatedloananalysisList.Item(0).GetType.GetProperties

        Dim dt As New DataTable

        Dim i As Integer = 0

        'creating columns for the datatable adding
        'all the property names to datatable columns
        While i < properties.Length

            ' Generic property types are unwrapped by text, because DataColumn does not accept
            ' Nullable types. For example, Nullable(Of Int32) prints as
            ' "System.Nullable`1[System.Int32]". Cutting from "[" and removing the brackets leaves
            ' "System.Int32", which Type.GetType resolves case-insensitively, so the column gets
            ' type Int32.
            Dim pi As PropertyInfo = properties(i)

            'checking for the property type is generic or not
            If (pi.PropertyType.IsGenericType) Then

                'if the type is generic type it returns the specif type from the property type
                dt.Columns.Add(New DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString.Substring(pi.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))

            Else
                'if property type is not generic type returns the property type
                dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))

            End If

            i = i + 1

        End While

        Dim dr As DataRow

        i = 0
        'start adding the object values to the datatable

        While i < x_consolidatedloananalysisList.Count

            Dim x_consolidatedloananalysis As x_ConsolidatedLoanAnalysis = x_consolidatedloananalysisList.Item(i)
            ' NewRow gives a row with this table's schema. It only joins the table when Rows.Add
            ' is called below.
            dr = dt.NewRow

            For j As Integer = 0 To properties.Length - 1

                Dim pi As PropertyInfo = properties(j)

                'checks for property value is null or not
                If (pi.GetValue(x_consolidatedloananalysis, Nothing) Is Nothing) Then

                    ' A property with no value is stored as DBNull.Value, the DataTable's marker
                    ' for a missing value.
                    dr(pi.Name) = DBNull.Value

                Else
                    'adds property value to the datarow
                    dr(pi.Name) = pi.GetValue(x_consolidatedloananalysis, Nothing)

                End If


            Next

            ' Each row is added as soon as it is filled, so the table keeps the list's order.
            dt.Rows.Add(dr)
            i = i + 1

        End While

        dr = Nothing
        properties = Nothing

        Return (dt)

    End Function

#End Region

End Class
End Namespace
