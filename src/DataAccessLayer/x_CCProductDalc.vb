#Region "References"
Imports System
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Xml.Serialization
Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
    ''' <summary>
    ''' Reads and writes rows of the x_CCProduct table for the x_CCProduct model through Enterprise
    ''' Library Database objects, using only shared methods and keeping no state between calls. Each
    ''' short Insert, Update or Delete overload fills in defaults and forwards to one full version.
    ''' That version picks the database from a named connection string or the ConfigManager default,
    ''' builds parameterised SQL, and runs it either on its own connection or inside a caller's
    ''' DbTransaction. Retrieve runs a select with an optional raw where clause and passes the
    ''' reader to BuildList, which copies columns into new model objects; RetrieveByKey builds on
    ''' Retrieve. ToListOfObjects and ToDataTable convert between lists and DataTables by reflection
    ''' over the model's public properties and never touch the database.
    ''' </summary>
    Public Class x_CCProductDalc
        ''' <summary>
        ''' Uses the default connection string and no transaction; the generated key is written to a
        ''' local variable and then dropped.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ccproduct As x_CCProduct)

            Dim CCProductId As Int32 = 0
            Insert(x_ccproduct, Nothing, String.Empty, CCProductId)
        End Sub

        ''' <summary>
        ''' Same as the one-argument form, but against the named connection string; an empty name
        ''' still falls back to the default.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ccproduct As x_CCProduct, ByVal connectionStringName As String)

            Dim CCProductId As Int32 = 0
            Insert(x_ccproduct, Nothing, connectionStringName, CCProductId)
        End Sub

        ''' <summary>
        ''' The ByRef CCProductId receives the identity value the database assigned to the new row,
        ''' so the caller can use the key right after the call.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ccproduct As x_CCProduct, ByRef CCProductId As Int32)

            Insert(x_ccproduct, Nothing, String.Empty, CCProductId)
        End Sub

        Public Shared Sub Insert(ByVal x_ccproduct As x_CCProduct, ByVal connectionStringName As String, ByRef CCProductId As Int32)

            Insert(x_ccproduct, Nothing, connectionStringName, CCProductId)
        End Sub

        ''' <summary>
        ''' Joins the caller's transaction on the default connection string; the caller keeps
        ''' ownership of the transaction and must commit or roll it back.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ccproduct As x_CCProduct, ByVal transaction As DbTransaction, ByRef CCProductId As Int32)

            Insert(x_ccproduct, transaction, String.Empty, CCProductId)
        End Sub

        ''' <summary>
        ''' Runs in the caller's transaction but discards the new key; an empty connectionStringName
        ''' selects the default database.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ccproduct As x_CCProduct, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

            Dim CCProductId As Int32 = 0
            Insert(x_ccproduct, transaction, connectionStringName, CCProductId)
        End Sub

        Public Shared Sub Insert(ByVal x_ccproduct As x_CCProduct, ByVal transaction As DbTransaction)

            Dim CCProductId As Int32 = 0
            Insert(x_ccproduct, transaction, String.Empty, CCProductId)
        End Sub

        ''' <summary>
        ''' The full insert writes every listed column on each call and never writes CCProductId,
        ''' which the database generates and which comes back through the ByRef argument.
        ''' </summary>
        Public Shared Sub Insert(ByVal x_ccproduct As x_CCProduct, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef CCProductId As Int32)

            Dim db As Database

            ' Nothing and String.Empty both count as no name, so the overloads that pass
            ' String.Empty reach the configured default.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand
            Dim obj As Object

            Dim sql As New StringBuilder()
            sql.Append("insert into x_CCProduct(")

            ' These columns must stay in the same order as the placeholders appended below; values
            ' bind by parameter name, but each placeholder pairs with its column only by position
            ' in the statement.
            sql.Append("[AccountHeadId], [AccountId], [ActualProduct], " & _
                       "[ExcessProduct], [InterestAmount], [FromDate], " & _
                       "[ToDate], [Posted], [Receivable], " & _
                       "[CurrentInterest], [CreatedBy], [CreatedOn], " & _
                       "[LastModifiedBy], [LastModifiedOn], [InterestRate], " & _
                       "[PenalInterestRate], [PenalInterestAmount], [AfterExpiryProduct], " & _
                       "[AfterExpiryInterestAmount], [doPostInterest], [CalculationFromDate], " & _
                       "[CalculationToDate]")

            sql.Append(") values( ")
            ' BuildParameterName adds the provider's prefix, for example @AccountHeadId with SQL
            ' Server, and the same call is repeated when adding the parameter so that the names
            ' match.
            sql.AppendFormat("{0}", db.BuildParameterName("AccountHeadId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("AccountId"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ActualProduct"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ExcessProduct"))
            sql.AppendFormat(", {0}", db.BuildParameterName("InterestAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("FromDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("ToDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Posted"))
            sql.AppendFormat(", {0}", db.BuildParameterName("Receivable"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CurrentInterest"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
            sql.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
            sql.AppendFormat(", {0}", db.BuildParameterName("InterestRate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PenalInterestRate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("PenalInterestAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("AfterExpiryProduct"))
            sql.AppendFormat(", {0}", db.BuildParameterName("AfterExpiryInterestAmount"))
            sql.AppendFormat(", {0}", db.BuildParameterName("doPostInterest"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CalculationFromDate"))
            sql.AppendFormat(", {0}", db.BuildParameterName("CalculationToDate"))
            sql.Append(")")

            ' Sent in the same batch so that ExecuteScalar returns the identity produced by this
            ' insert in the current scope rather than by a trigger or another session.
            sql.Append(" select scope_identity()")

            ' The command text is fixed before any parameter is added; the parameters only have to
            ' match the placeholder names, not their order.
            cmd = db.GetSqlStringCommand(sql.ToString())

            ' Each property is nullable, and a Nothing value is sent as DBNull.Value because
            ' ADO.NET needs DBNull, not Nothing, to pass SQL NULL.
            If x_ccproduct.AccountHeadId IsNot Nothing Then

                obj = x_ccproduct.AccountHeadId
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, obj)

            If x_ccproduct.AccountId IsNot Nothing Then

                obj = x_ccproduct.AccountId
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, obj)

            If x_ccproduct.ActualProduct IsNot Nothing Then

                obj = x_ccproduct.ActualProduct
            Else
                obj = System.DBNull.Value
            End If
            ' Decimal columns such as ActualProduct are sent with DbType.Decimal; precision and
            ' scale are left to the provider and the table definition.
            db.AddInParameter(cmd, db.BuildParameterName("ActualProduct"), DbType.Decimal, obj)

            If x_ccproduct.ExcessProduct IsNot Nothing Then

                obj = x_ccproduct.ExcessProduct
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ExcessProduct"), DbType.Decimal, obj)

            If x_ccproduct.InterestAmount IsNot Nothing Then

                obj = x_ccproduct.InterestAmount
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestAmount"), DbType.Decimal, obj)

            ' Dates also become NULL when they equal DateTime.MinValue, the marker for an unset
            ' date. Numeric and Boolean properties have no such marker in Insert, so
            ' Int32.MinValue or Decimal.MinValue is stored as given.
            If x_ccproduct.FromDate IsNot Nothing AndAlso x_ccproduct.FromDate.Value <> DateTime.MinValue Then

                obj = x_ccproduct.FromDate
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, obj)

            If x_ccproduct.ToDate IsNot Nothing AndAlso x_ccproduct.ToDate.Value <> DateTime.MinValue Then

                obj = x_ccproduct.ToDate
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, obj)

            If x_ccproduct.Posted IsNot Nothing Then

                obj = x_ccproduct.Posted
            Else
                obj = System.DBNull.Value
            End If
            ' Posted is sent as DbType.Boolean; a Nothing value still becomes NULL rather than
            ' False.
            db.AddInParameter(cmd, db.BuildParameterName("Posted"), DbType.Boolean, obj)

            If x_ccproduct.Receivable IsNot Nothing Then

                obj = x_ccproduct.Receivable
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("Receivable"), DbType.Int32, obj)

            If x_ccproduct.CurrentInterest IsNot Nothing Then

                obj = x_ccproduct.CurrentInterest
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CurrentInterest"), DbType.Decimal, obj)

            If x_ccproduct.CreatedBy IsNot Nothing Then

                obj = x_ccproduct.CreatedBy
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, obj)

            ' CreatedOn follows the same MinValue rule as the other dates, so a model built
            ' without setting it inserts NULL rather than the earliest DateTime.
            If x_ccproduct.CreatedOn IsNot Nothing AndAlso x_ccproduct.CreatedOn.Value <> DateTime.MinValue Then

                obj = x_ccproduct.CreatedOn
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, obj)

            If x_ccproduct.LastModifiedBy IsNot Nothing Then

                obj = x_ccproduct.LastModifiedBy
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, obj)

            If x_ccproduct.LastModifiedOn IsNot Nothing AndAlso x_ccproduct.LastModifiedOn.Value <> DateTime.MinValue Then

                obj = x_ccproduct.LastModifiedOn
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, obj)

            If x_ccproduct.InterestRate IsNot Nothing Then

                obj = x_ccproduct.InterestRate
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, obj)

            If x_ccproduct.PenalInterestRate IsNot Nothing Then

                obj = x_ccproduct.PenalInterestRate
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, obj)

            If x_ccproduct.PenalInterestAmount IsNot Nothing Then

                obj = x_ccproduct.PenalInterestAmount
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("PenalInterestAmount"), DbType.Decimal, obj)

            If x_ccproduct.AfterExpiryProduct IsNot Nothing Then

                obj = x_ccproduct.AfterExpiryProduct
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AfterExpiryProduct"), DbType.Decimal, obj)

            If x_ccproduct.AfterExpiryInterestAmount IsNot Nothing Then

                obj = x_ccproduct.AfterExpiryInterestAmount
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("AfterExpiryInterestAmount"), DbType.Decimal, obj)

            If x_ccproduct.doPostInterest IsNot Nothing Then

                obj = x_ccproduct.doPostInterest
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("doPostInterest"), DbType.Boolean, obj)

            If x_ccproduct.CalculationFromDate IsNot Nothing AndAlso x_ccproduct.CalculationFromDate.Value <> DateTime.MinValue Then

                obj = x_ccproduct.CalculationFromDate
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, obj)

            If x_ccproduct.CalculationToDate IsNot Nothing AndAlso x_ccproduct.CalculationToDate.Value <> DateTime.MinValue Then

                obj = x_ccproduct.CalculationToDate
            Else
                obj = System.DBNull.Value
            End If
            db.AddInParameter(cmd, db.BuildParameterName("CalculationToDate"), DbType.DateTime, obj)

            ' With no transaction, Enterprise Library supplies a connection for this call; with a
            ' transaction, the command runs on the transaction's own connection.
            Try

                If transaction Is Nothing Then

                    ' scope_identity() returns a numeric value, which CType converts to Int32
                    ' before it is written to the ByRef argument.
                    CCProductId = CType(db.ExecuteScalar(cmd), Int32)

                Else

                    ' The same insert inside the caller's transaction; if that transaction is
                    ' later rolled back, the key already handed back no longer refers to a row.
                    CCProductId = CType(db.ExecuteScalar(cmd, transaction), Int32)

                End If
            Catch ex As Exception

                Throw ex

            Finally

                ' Only a connection this method obtained for itself is closed; one that belongs to
                ' a caller's transaction stays open so that further commands can run in it.
                If transaction Is Nothing Then

                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Sub
        ''' <summary>
        ''' Without criteria, the row to update is matched by the model's CCProductId.
        ''' </summary>
        Public Shared Function Update(ByVal x_ccproduct As x_CCProduct) As Int32

            Return Update(x_ccproduct, Nothing, Nothing, String.Empty)
        End Function

        ''' <summary>
        ''' Runs in the caller's transaction and matches the row by CCProductId.
        ''' </summary>
        Public Shared Function Update(ByVal x_ccproduct As x_CCProduct, ByVal transaction As DbTransaction) As Int32

            Return Update(x_ccproduct, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_ccproduct As x_CCProduct, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Return Update(x_ccproduct, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' With criteria, the where clause is exactly the text given and CCProductId is ignored, so
        ''' every matching row receives the same values.
        ''' </summary>
        Public Shared Function Update(ByVal x_ccproduct As x_CCProduct, ByVal criteria As String) As Int32

            Return Update(x_ccproduct, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Update(ByVal x_ccproduct As x_CCProduct, ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Return Update(x_ccproduct, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Update(ByVal x_ccproduct As x_CCProduct, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Return Update(x_ccproduct, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Builds a partial SET list: only properties that are not Nothing are written, so Nothing
        ''' means leave this column as it is, not set it to NULL. To store NULL, set a numeric or
        ''' date property to its type's MinValue. Returns the number of rows affected.
        ''' </summary>
        Public Shared Function Update(ByVal x_ccproduct As x_CCProduct, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database

            ' Same connection-string fallback as Insert: an empty or Nothing name uses
            ' ConfigManager.ConnectionStringName().
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sql As New StringBuilder()
            ' A comma is added only when the builder already holds an assignment. Example: with
            ' only AccountId and Posted set, the text becomes "AccountId = @AccountId, Posted =
            ' @Posted".
            If x_ccproduct.AccountHeadId IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("AccountHeadId = {0}", db.BuildParameterName("AccountHeadId"))
            End If

            If x_ccproduct.AccountId IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
            End If

            If x_ccproduct.ActualProduct IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("ActualProduct = {0}", db.BuildParameterName("ActualProduct"))
            End If

            If x_ccproduct.ExcessProduct IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("ExcessProduct = {0}", db.BuildParameterName("ExcessProduct"))
            End If

            If x_ccproduct.InterestAmount IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("InterestAmount = {0}", db.BuildParameterName("InterestAmount"))
            End If

            ' Unlike Insert, a date equal to DateTime.MinValue still gets a SET entry; the
            ' parameter code below then sends NULL for it.
            If x_ccproduct.FromDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("FromDate = {0}", db.BuildParameterName("FromDate"))
            End If

            If x_ccproduct.ToDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("ToDate = {0}", db.BuildParameterName("ToDate"))
            End If

            If x_ccproduct.Posted IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("Posted = {0}", db.BuildParameterName("Posted"))
            End If

            If x_ccproduct.Receivable IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("Receivable = {0}", db.BuildParameterName("Receivable"))
            End If

            If x_ccproduct.CurrentInterest IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("CurrentInterest = {0}", db.BuildParameterName("CurrentInterest"))
            End If

            If x_ccproduct.CreatedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If

            If x_ccproduct.CreatedOn IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If

            If x_ccproduct.LastModifiedBy IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If

            If x_ccproduct.LastModifiedOn IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If

            If x_ccproduct.InterestRate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("InterestRate = {0}", db.BuildParameterName("InterestRate"))
            End If

            If x_ccproduct.PenalInterestRate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("PenalInterestRate = {0}", db.BuildParameterName("PenalInterestRate"))
            End If

            If x_ccproduct.PenalInterestAmount IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("PenalInterestAmount = {0}", db.BuildParameterName("PenalInterestAmount"))
            End If

            If x_ccproduct.AfterExpiryProduct IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("AfterExpiryProduct = {0}", db.BuildParameterName("AfterExpiryProduct"))
            End If

            If x_ccproduct.AfterExpiryInterestAmount IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("AfterExpiryInterestAmount = {0}", db.BuildParameterName("AfterExpiryInterestAmount"))
            End If

            If x_ccproduct.doPostInterest IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("doPostInterest = {0}", db.BuildParameterName("doPostInterest"))
            End If

            If x_ccproduct.CalculationFromDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("CalculationFromDate = {0}", db.BuildParameterName("CalculationFromDate"))
            End If

            If x_ccproduct.CalculationToDate IsNot Nothing Then

                If Not String.IsNullOrEmpty(sql.ToString()) Then

                    sql.Append(", ")
                End If

                sql.AppendFormat("CalculationToDate = {0}", db.BuildParameterName("CalculationToDate"))
            End If

            ' When no property is set there is nothing to update, so the method returns 0 without
            ' touching the database, the same value as an update that matched no rows.
            If sql.Length = 0 Then
                Return 0
            End If

            ' The where clause is appended first and the "update ... set" prefix is inserted at
            ' position 0 afterwards. Example result: "update x_CCProduct set AccountId =
            ' @AccountId  where  CCProductId = @CCProductId".
            If String.IsNullOrEmpty(criteria) Then

                sql.AppendFormat("  where  CCProductId = {0}", db.BuildParameterName("CCProductId"))
            Else

                ' criteria is joined into the SQL text as given, so it must be a complete
                ' condition written against the table's column names.
                sql.AppendFormat(" where {0}", criteria)
            End If

            sql.Insert(0, "update x_CCProduct set ")

            ' The command text is final at this point; each placeholder it contains needs exactly
            ' one matching parameter below.
            cmd = db.GetSqlStringCommand(sql.ToString())

            ' Parameters are added under the same Nothing tests as the SET entries, so every
            ' placeholder gets one parameter. The outer test already excludes Nothing, and
            ' Int32.MinValue then acts as the marker that becomes NULL.
            If x_ccproduct.AccountHeadId IsNot Nothing Then

                If x_ccproduct.AccountHeadId = Int32.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("AccountHeadId"), DbType.Int32, x_ccproduct.AccountHeadId)
                End If
            End If

            If x_ccproduct.AccountId IsNot Nothing Then

                If x_ccproduct.AccountId = Int32.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("AccountId"), DbType.Int32, x_ccproduct.AccountId)
                End If
            End If

            If x_ccproduct.ActualProduct IsNot Nothing Then

                ' For Decimal columns the NULL marker is Decimal.MinValue; any other value,
                ' including zero, is written as given.
                If x_ccproduct.ActualProduct = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("ActualProduct"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("ActualProduct"), DbType.Decimal, x_ccproduct.ActualProduct)
                End If
            End If

            If x_ccproduct.ExcessProduct IsNot Nothing Then

                If x_ccproduct.ExcessProduct = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("ExcessProduct"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("ExcessProduct"), DbType.Decimal, x_ccproduct.ExcessProduct)
                End If
            End If

            If x_ccproduct.InterestAmount IsNot Nothing Then

                If x_ccproduct.InterestAmount = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("InterestAmount"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("InterestAmount"), DbType.Decimal, x_ccproduct.InterestAmount)
                End If
            End If

            ' Here the MinValue test picks NULL. Example: FromDate = DateTime.MinValue produces
            ' the SET entry "FromDate = @FromDate" bound to DBNull.
            If x_ccproduct.FromDate IsNot Nothing Then

                If x_ccproduct.FromDate = DateTime.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("FromDate"), DbType.DateTime, x_ccproduct.FromDate)
                End If
            End If

            If x_ccproduct.ToDate IsNot Nothing Then

                If x_ccproduct.ToDate = DateTime.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("ToDate"), DbType.DateTime, x_ccproduct.ToDate)
                End If
            End If

            ' Boolean properties have no NULL marker, so a value that is not Nothing is always
            ' written as True or False, and Update cannot set Posted to NULL.
            If x_ccproduct.Posted IsNot Nothing Then

                db.AddInParameter(cmd, db.BuildParameterName("Posted"), DbType.Boolean, x_ccproduct.Posted)
            End If

            If x_ccproduct.Receivable IsNot Nothing Then

                If x_ccproduct.Receivable = Int32.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("Receivable"), DbType.Int32, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("Receivable"), DbType.Int32, x_ccproduct.Receivable)
                End If
            End If

            If x_ccproduct.CurrentInterest IsNot Nothing Then

                If x_ccproduct.CurrentInterest = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("CurrentInterest"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("CurrentInterest"), DbType.Decimal, x_ccproduct.CurrentInterest)
                End If
            End If

            If x_ccproduct.CreatedBy IsNot Nothing Then

                If x_ccproduct.CreatedBy = Int32.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, x_ccproduct.CreatedBy)
                End If
            End If

            If x_ccproduct.CreatedOn IsNot Nothing Then

                If x_ccproduct.CreatedOn = DateTime.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, x_ccproduct.CreatedOn)
                End If
            End If

            If x_ccproduct.LastModifiedBy IsNot Nothing Then

                If x_ccproduct.LastModifiedBy = Int32.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, x_ccproduct.LastModifiedBy)
                End If
            End If

            If x_ccproduct.LastModifiedOn IsNot Nothing Then

                If x_ccproduct.LastModifiedOn = DateTime.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, x_ccproduct.LastModifiedOn)
                End If
            End If

            If x_ccproduct.InterestRate IsNot Nothing Then

                If x_ccproduct.InterestRate = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("InterestRate"), DbType.Decimal, x_ccproduct.InterestRate)
                End If
            End If

            If x_ccproduct.PenalInterestRate IsNot Nothing Then

                If x_ccproduct.PenalInterestRate = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("PenalInterestRate"), DbType.Decimal, x_ccproduct.PenalInterestRate)
                End If
            End If

            If x_ccproduct.PenalInterestAmount IsNot Nothing Then

                If x_ccproduct.PenalInterestAmount = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("PenalInterestAmount"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("PenalInterestAmount"), DbType.Decimal, x_ccproduct.PenalInterestAmount)
                End If
            End If

            If x_ccproduct.AfterExpiryProduct IsNot Nothing Then

                If x_ccproduct.AfterExpiryProduct = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("AfterExpiryProduct"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("AfterExpiryProduct"), DbType.Decimal, x_ccproduct.AfterExpiryProduct)
                End If
            End If

            If x_ccproduct.AfterExpiryInterestAmount IsNot Nothing Then

                If x_ccproduct.AfterExpiryInterestAmount = Decimal.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("AfterExpiryInterestAmount"), DbType.Decimal, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("AfterExpiryInterestAmount"), DbType.Decimal, x_ccproduct.AfterExpiryInterestAmount)
                End If
            End If

            ' Same rule as Posted: doPostInterest can be set to True or False here but never to
            ' NULL.
            If x_ccproduct.doPostInterest IsNot Nothing Then

                db.AddInParameter(cmd, db.BuildParameterName("doPostInterest"), DbType.Boolean, x_ccproduct.doPostInterest)
            End If

            If x_ccproduct.CalculationFromDate IsNot Nothing Then

                If x_ccproduct.CalculationFromDate = DateTime.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("CalculationFromDate"), DbType.DateTime, x_ccproduct.CalculationFromDate)
                End If
            End If

            If x_ccproduct.CalculationToDate IsNot Nothing Then

                If x_ccproduct.CalculationToDate = DateTime.MinValue Then

                    db.AddInParameter(cmd, db.BuildParameterName("CalculationToDate"), DbType.DateTime, System.DBNull.Value)
                Else

                    db.AddInParameter(cmd, db.BuildParameterName("CalculationToDate"), DbType.DateTime, x_ccproduct.CalculationToDate)
                End If
            End If

            ' The key parameter is added only when the default where clause refers to it, and then
            ' the model's CCProductId must hold the key of the target row.
            If String.IsNullOrEmpty(criteria) Then

                db.AddInParameter(cmd, db.BuildParameterName("CCProductId"), DbType.Int32, x_ccproduct.CCProductId)
            End If

            Try

                If transaction Is Nothing Then

                    ' ExecuteNonQuery returns the number of rows affected; with the default where
                    ' clause that is 0 when no row has the key.
                    Return CType(db.ExecuteNonQuery(cmd), Int32)

                Else

                    Return CType(db.ExecuteNonQuery(cmd, transaction), Int32)

                End If
            Catch ex As Exception

                Throw ex

            Finally

                ' Same ownership rule as Insert: the connection is closed only when no caller
                ' transaction supplied it.
                If transaction Is Nothing Then

                    If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' The overloads that take a model delete by its CCProductId; those that take only criteria
        ''' pass Nothing as the model and delete every row matching the raw condition.
        ''' </summary>
        Public Shared Function Delete(ByVal x_ccproduct As x_CCProduct) As Int32

            Return Delete(x_ccproduct, Nothing, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_ccproduct As x_CCProduct, ByVal transaction As DbTransaction) As Int32

            Return Delete(x_ccproduct, Nothing, transaction, String.Empty)
        End Function

        Public Shared Function Delete(ByVal x_ccproduct As x_CCProduct, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Return Delete(x_ccproduct, Nothing, transaction, connectionStringName)
        End Function

        ''' <summary>
        ''' An empty criteria here goes down the key path with a Nothing model, so it throws instead
        ''' of deleting anything.
        ''' </summary>
        Public Shared Function Delete(ByVal criteria As String) As Int32

            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32

            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function

        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32

            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function

        ''' <summary>
        ''' Either a model or criteria is required: with empty criteria the model's CCProductId is
        ''' read, and a Nothing model would throw a NullReferenceException. Returns the number of
        ''' rows deleted.
        ''' </summary>
        Public Shared Function Delete(ByVal x_ccproduct As x_CCProduct, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32

            Dim db As Database

            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim cmd As DbCommand

            Dim sql As New StringBuilder()
            ' Example: empty criteria gives "delete from x_CCProduct where CCProductId =
            ' @CCProductId"; criteria "AccountId = 5" gives "delete from x_CCProduct where
            ' AccountId = 5".
            sql.AppendFormat("delete from x_CCProduct")
            If String.IsNullOrEmpty(criteria) Then

                sql.AppendFormat(" where CCProductId =  {0}", db.BuildParameterName("CCProductId"))
            Else

                sql.AppendFormat(" where {0}", criteria)
            End If

            cmd = db.GetSqlStringCommand(sql.ToString())
            ' The parameter is needed only for the key form of the where clause; criteria text
            ' carries its own values.
            If String.IsNullOrEmpty(criteria) Then

                db.AddInParameter(cmd, db.BuildParameterName("CCProductId"), DbType.Int32, x_ccproduct.CCProductId)
            End If

            Try

                If transaction Is Nothing Then

                    Return CType(db.ExecuteNonQuery(cmd), Int32)

                Else

                    Return CType(db.ExecuteNonQuery(cmd, transaction), Int32)

                End If
            Catch ex As Exception

                Throw ex

            Finally

                ' The connection is closed only when this method supplied it, not when it belongs
                ' to a caller's transaction.
                If transaction Is Nothing Then

                    If Not cmd.Connection Is Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then

                        cmd.Connection.Close()
                    End If
                End If
            End Try
        End Function

        ''' <summary>
        ''' An empty criteria returns every row; otherwise criteria becomes the raw where clause. On
        ''' success the result is always a list, which may be empty.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of x_CCProduct)

            Dim sql As String = "select * from x_CCProduct"
            If Not String.IsNullOrEmpty(criteria) Then

                sql += " where " & criteria
            End If

            Dim db As Database

            ' The database is chosen after the SQL is built, with the same fallback to the
            ' configured default connection string.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName())
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing

            Try

                ' The query runs without a transaction, so it cannot see rows a caller's
                ' uncommitted transaction has written through another connection.
                dataReader = CType(db.ExecuteReader(CommandType.Text, sql), DbDataReader)

                ' BuildList reads the whole reader before Finally closes it, so the returned
                ' objects are complete and do not depend on the open reader.
                Return BuildList(dataReader)

            Catch ex As Exception

                Throw ex
            Finally

                ' The reader is closed even when BuildList throws part way through, which releases
                ' the connection it holds.
                If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then

                    dataReader.Close()
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of x_CCProduct)

            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of x_CCProduct)

            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' The key is formatted into the criteria text; for example, ccproductid 42 gives
        ''' "CCProductId = 42", and an Int32 can only produce digits and an optional minus sign.
        ''' Returns the first match, or Nothing when no row has that key.
        ''' </summary>
        Public Shared Function RetrieveByKey(ByVal ccproductid As Int32, ByVal connectionStringName As String) As x_CCProduct

            Dim objList As List(Of x_CCProduct) = Retrieve(String.Format("CCProductId = {0}", ccproductid), connectionStringName)

            If Not (objList.Count = 0) Then

                Return objList(0)
            Else

                Return Nothing
            End If
        End Function

        Public Shared Function RetrieveByKey(ByVal ccproductid As Int32) As x_CCProduct

            Return RetrieveByKey(ccproductid, String.Empty)
        End Function

        ''' <summary>
        ''' Turns each DataTable row into a new x_CCProduct by setting every public property from
        ''' the column with the same name, with DBNull becoming Nothing. Returns Nothing, not an
        ''' empty list, for a table with no rows.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of x_CCProduct)

            If (dt.Rows.Count = 0) Then

                Return Nothing
            End If

            Dim x_ccproductList As New List(Of x_CCProduct)
            Dim x_ccproduct As x_CCProduct = New x_CCProduct()
            ' The property array is read once and reused for every row; the first instance serves
            ' only to supply the type.
            Dim objPropInfo() As PropertyInfo = x_ccproduct.GetType().GetProperties()

            Dim dr As DataRow
            For i As Int32 = 0 To dt.Rows.Count - 1
                dr = dt.Rows(i)
                x_ccproduct = New x_CCProduct()

                For Each propInfo As PropertyInfo In objPropInfo
                    ' Every public property of the model needs a column with the same name in dt,
                    ' or the DataRow indexer throws.
                    If dr(propInfo.Name) Is DBNull.Value Then

                        propInfo.SetValue(x_ccproduct, Nothing, Nothing)
                    Else

                        ' SetValue needs the column value to fit the property type: an Int32 value
                        ' fits a Nullable(Of Int32) property, but an Int64 value would throw.
                        propInfo.SetValue(x_ccproduct, dr(propInfo.Name), Nothing)
                    End If
                Next
                x_ccproductList.Add(x_ccproduct)
            Next
            x_ccproduct = Nothing
            objPropInfo = Nothing

            Return x_ccproductList
        End Function

        ''' <summary>
        ''' Builds a DataTable whose columns mirror the public properties of the first item's type
        ''' and adds one row per item, turning Nothing values into DBNull. Returns Nothing for an
        ''' empty list.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal x_ccproductList As List(Of x_CCProduct)) As DataTable

            If (x_ccproductList.Count = 0) Then

                Return Nothing
            End If

            Dim objPropInfo() As PropertyInfo = x_ccproductList(0).GetType().GetProperties()
            Dim dt As New DataTable()

            Dim propInfo As PropertyInfo
            For Each propInfo In objPropInfo

                ' A DataColumn cannot take a Nullable(Of T) type, so the type argument is cut from
                ' the type's text: "System.Nullable`1[System.Decimal]" becomes "[System.Decimal]"
                ' from the first "[", then "System.Decimal" once the brackets are removed. It is
                ' then resolved ignoring case and without throwing, which works only for a single
                ' type argument.
                If propInfo.PropertyType.IsGenericType Then

                    dt.Columns.Add(New DataColumn(propInfo.Name, Type.[GetType](propInfo.PropertyType.ToString.Substring(propInfo.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                Else

                    ' Non-generic property types such as String or Int32 can be used as column
                    ' types directly.
                    dt.Columns.Add(New DataColumn(propInfo.Name, propInfo.PropertyType))
                End If
            Next

            Dim i As Int32
            Dim x_ccproduct As x_CCProduct
            Dim dr As DataRow
            For i = 0 To x_ccproductList.Count - 1
                x_ccproduct = x_ccproductList(i)

                dr = dt.NewRow()
                For Each propInfo In objPropInfo

                    ' Values are assigned by column name, so property order does not matter;
                    ' GetValue is called once for the null test and again for the value.
                    If propInfo.GetValue(x_ccproduct, Nothing) Is Nothing Then

                        dr(propInfo.Name) = DBNull.Value
                    Else
                        dr(propInfo.Name) = propInfo.GetValue(x_ccproduct, Nothing)
                    End If
                Next
                dt.Rows.Add(dr)
            Next
            dr = Nothing
            objPropInfo = Nothing

            Return dt
        End Function

        ''' <summary>
        ''' Reads rows until Read returns False and copies each named column into a new x_CCProduct,
        ''' converting it to the property's type; a NULL column leaves that property unset. Every
        ''' column named here must be present in the result, which the select * in Retrieve
        ''' provides.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of x_CCProduct)

            Dim x_ccproductList As List(Of x_CCProduct) = New List(Of x_CCProduct)
            Dim x_ccproduct As x_CCProduct

            Do While dataReader.Read()

                x_ccproduct = New x_CCProduct()
                If (Not IsDBNull(dataReader("CCProductId"))) Then

                    ' CCProductId is read back here even though Insert never writes it, because
                    ' the database generates the value.
                    x_ccproduct.CCProductId = CInt(dataReader("CCProductId"))
                End If

                If (Not IsDBNull(dataReader("AccountHeadId"))) Then

                    x_ccproduct.AccountHeadId = CInt(dataReader("AccountHeadId"))
                End If

                If (Not IsDBNull(dataReader("AccountId"))) Then

                    x_ccproduct.AccountId = CInt(dataReader("AccountId"))
                End If

                If (Not IsDBNull(dataReader("ActualProduct"))) Then

                    ' CDec accepts any numeric value the provider returns for the column, so the
                    ' column's exact SQL numeric type does not matter to this conversion.
                    x_ccproduct.ActualProduct = CDec(dataReader("ActualProduct"))
                End If

                If (Not IsDBNull(dataReader("ExcessProduct"))) Then

                    x_ccproduct.ExcessProduct = CDec(dataReader("ExcessProduct"))
                End If

                If (Not IsDBNull(dataReader("InterestAmount"))) Then

                    x_ccproduct.InterestAmount = CDec(dataReader("InterestAmount"))
                End If

                If (Not IsDBNull(dataReader("FromDate"))) Then

                    x_ccproduct.FromDate = CDate(dataReader("FromDate"))
                End If

                If (Not IsDBNull(dataReader("ToDate"))) Then

                    x_ccproduct.ToDate = CDate(dataReader("ToDate"))
                End If

                If (Not IsDBNull(dataReader("Posted"))) Then

                    ' CBool turns the bit value of Posted into True or False.
                    x_ccproduct.Posted = CBool(dataReader("Posted"))
                End If

                If (Not IsDBNull(dataReader("Receivable"))) Then

                    x_ccproduct.Receivable = CInt(dataReader("Receivable"))
                End If

                If (Not IsDBNull(dataReader("CurrentInterest"))) Then

                    x_ccproduct.CurrentInterest = CDec(dataReader("CurrentInterest"))
                End If

                If (Not IsDBNull(dataReader("CreatedBy"))) Then

                    x_ccproduct.CreatedBy = CInt(dataReader("CreatedBy"))
                End If

                If (Not IsDBNull(dataReader("CreatedOn"))) Then

                    x_ccproduct.CreatedOn = CDate(dataReader("CreatedOn"))
                End If

                If (Not IsDBNull(dataReader("LastModifiedBy"))) Then

                    x_ccproduct.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
                End If

                If (Not IsDBNull(dataReader("LastModifiedOn"))) Then

                    x_ccproduct.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
                End If

                If (Not IsDBNull(dataReader("InterestRate"))) Then

                    x_ccproduct.InterestRate = CDec(dataReader("InterestRate"))
                End If

                If (Not IsDBNull(dataReader("PenalInterestRate"))) Then

                    x_ccproduct.PenalInterestRate = CDec(dataReader("PenalInterestRate"))
                End If

                If (Not IsDBNull(dataReader("PenalInterestAmount"))) Then

                    x_ccproduct.PenalInterestAmount = CDec(dataReader("PenalInterestAmount"))
                End If

                If (Not IsDBNull(dataReader("AfterExpiryProduct"))) Then

                    x_ccproduct.AfterExpiryProduct = CDec(dataReader("AfterExpiryProduct"))
                End If

                If (Not IsDBNull(dataReader("AfterExpiryInterestAmount"))) Then

                    x_ccproduct.AfterExpiryInterestAmount = CDec(dataReader("AfterExpiryInterestAmount"))
                End If

                If (Not IsDBNull(dataReader("doPostInterest"))) Then

                    x_ccproduct.doPostInterest = CBool(dataReader("doPostInterest"))
                End If

                If (Not IsDBNull(dataReader("CalculationFromDate"))) Then

                    x_ccproduct.CalculationFromDate = CDate(dataReader("CalculationFromDate"))
                End If

                If (Not IsDBNull(dataReader("CalculationToDate"))) Then

                    x_ccproduct.CalculationToDate = CDate(dataReader("CalculationToDate"))
                End If
                ' Objects are added in reader order, so the list follows the row order of the
                ' query, which has no order by clause.
                x_ccproductList.Add(x_ccproduct)
            Loop

            Return x_ccproductList
        End Function

    End Class
End Namespace
