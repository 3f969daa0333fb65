#Region "System Namespaces"
Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
#End Region

#Region "Microsoft Namespaces"
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql

#End Region

#Region "Pelravia Namespaces"
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
#End Region

Namespace DataAccessLayer
''' <summary>
''' Static data-access methods for the i_ItemPurchaseDetail table. The Insert, Update, Delete and
''' Retrieve overloads fill in defaults and forward to one full method per operation. That method
''' picks the Database object, builds parameterized SQL text and runs it either on its own
''' connection or on a transaction the caller passes in. ToListOfObjects and ToDataTable convert
''' between entities and DataTables by reflection.
''' </summary>
Public Class i_ItemPurchaseDetailDalc

#Region "Insert Functions"

    ''' <summary>
    ''' Inserts the row with the default connection and no transaction, then drops the generated
    ''' key; the local ItemPurchaseDetailId exists only to satisfy the ByRef parameter of the full
    ''' overload.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_itempurchasedetail As i_ItemPurchaseDetail)
        Dim ItemPurchaseDetailId As Integer = 0
        Insert(i_itempurchasedetail, Nothing, String.Empty, ItemPurchaseDetailId)
    End Sub

    ''' <summary>
    ''' Same as the one-argument overload but against the named connection string; a Nothing or
    ''' empty name still falls back to the configured default in the full overload.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal connectionStringName As String)
        Dim ItemPurchaseDetailId As Integer = 0
        Insert(i_itempurchasedetail, Nothing, connectionStringName, ItemPurchaseDetailId)
    End Sub

    ''' <summary>
    ''' Hands the new identity value back through the ByRef argument, using the default connection
    ''' string and no transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByRef ItemPurchaseDetailId As Int32)
        Insert(i_itempurchasedetail, Nothing, String.Empty, ItemPurchaseDetailId)
    End Sub

    Public Shared Sub Insert(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal connectionStringName As String, ByRef ItemPurchaseDetailId As Int32)
        Insert(i_itempurchasedetail, Nothing, connectionStringName, ItemPurchaseDetailId)
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction. The default connection name is still resolved because
    ''' a Database object is needed to build parameter names and to execute the command.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal transaction As DbTransaction, ByRef ItemPurchaseDetailId As Int32)
        Insert(i_itempurchasedetail, transaction, String.Empty, ItemPurchaseDetailId)
    End Sub

    ''' <summary>
    ''' Transaction plus named connection, with the generated key discarded.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
        Dim ItemPurchaseDetailId As Integer = 0
        Insert(i_itempurchasedetail, transaction, connectionStringName, ItemPurchaseDetailId)
    End Sub

    Public Shared Sub Insert(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal transaction As DbTransaction)
        Dim ItemPurchaseDetailId As Integer = 0
        Insert(i_itempurchasedetail, transaction, String.Empty, ItemPurchaseDetailId)
    End Sub

    ''' <summary>
    ''' Full insert. Every column except ItemPurchaseDetailId is written, which leaves that key to
    ''' the database, and the value produced by the trailing select scope_identity() is stored into
    ''' the ByRef ItemPurchaseDetailId. The other Insert overloads only supply defaults for the
    ''' transaction, the connection name and this out key.
    ''' </summary>
    Public Shared Sub Insert(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef ItemPurchaseDetailId As Int32)
        Dim db As Database
        ' Both Nothing and an empty string select the default name held in
        ' ConfigManager.ConnectionStringName.
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim cmd As DbCommand

        ' The column list and the values list must stay in the same order. A new column needs an
        ' entry in both lists and an AddInParameter call below whose parameter name matches.
        Dim sqlBuilder As New StringBuilder()
        sqlBuilder.Append("insert into i_ItemPurchaseDetail(")
        sqlBuilder.Append("[ItemPurchaseId], [ItemId], [Quantity], [Rate], [TotalAmount], [Freight], [Tax], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
        sqlBuilder.Append(") values( ")
        ' BuildParameterName adds the provider's parameter prefix, for example @ItemPurchaseId on
        ' SQL Server. The same call is repeated when the parameter is added, so the placeholder in
        ' the text and the bound parameter always carry the same name.
        sqlBuilder.AppendFormat("{0}", db.BuildParameterName("ItemPurchaseId"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("ItemId"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Quantity"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Rate"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("TotalAmount"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Freight"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("Tax"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedBy"))
        sqlBuilder.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
        sqlBuilder.Append(")")
        ' Sent in the same batch so that ExecuteScalar returns the identity generated by this
        ' insert, for example 1042, instead of a row count.
        sqlBuilder.Append(" select scope_identity()")

        cmd = db.GetSqlStringCommand(sqlBuilder.ToString())

		' A property left as Nothing is stored as NULL. Unlike in Update, an Int32.MinValue or
		' Decimal.MinValue here is written as that number, not as NULL.
		Dim o_ItemPurchaseId As Object
        If i_itempurchasedetail.ItemPurchaseId IsNot Nothing Then
            o_ItemPurchaseId = i_itempurchasedetail.ItemPurchaseId
        Else
            o_ItemPurchaseId = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ItemPurchaseId"), DbType.Int32, o_ItemPurchaseId)

		Dim o_ItemId As Object
        If i_itempurchasedetail.ItemId IsNot Nothing Then
            o_ItemId = i_itempurchasedetail.ItemId
        Else
            o_ItemId = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, o_ItemId)

		Dim o_Quantity As Object
        If i_itempurchasedetail.Quantity IsNot Nothing Then
            o_Quantity = i_itempurchasedetail.Quantity
        Else
            o_Quantity = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Quantity"), DbType.Decimal, o_Quantity)

		Dim o_Rate As Object
        If i_itempurchasedetail.Rate IsNot Nothing Then
            o_Rate = i_itempurchasedetail.Rate
        Else
            o_Rate = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Rate"), DbType.Decimal, o_Rate)

		Dim o_TotalAmount As Object
        If i_itempurchasedetail.TotalAmount IsNot Nothing Then
            o_TotalAmount = i_itempurchasedetail.TotalAmount
        Else
            o_TotalAmount = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("TotalAmount"), DbType.Decimal, o_TotalAmount)

		Dim o_Freight As Object
        If i_itempurchasedetail.Freight IsNot Nothing Then
            o_Freight = i_itempurchasedetail.Freight
        Else
            o_Freight = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Freight"), DbType.Decimal, o_Freight)

		Dim o_Tax As Object
        If i_itempurchasedetail.Tax IsNot Nothing Then
            o_Tax = i_itempurchasedetail.Tax
        Else
            o_Tax = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("Tax"), DbType.Decimal, o_Tax)

		Dim o_CreatedBy As Object
        If i_itempurchasedetail.CreatedBy IsNot Nothing Then
            o_CreatedBy = i_itempurchasedetail.CreatedBy
        Else
            o_CreatedBy = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, o_CreatedBy)

		Dim o_CreatedOn As Object
        ' A date equal to DateTime.MinValue is sent as NULL as well, so a date that was never set
        ' and still holds the .NET default ends up NULL in the column.
        If i_itempurchasedetail.CreatedOn IsNot Nothing AndAlso i_itempurchasedetail.CreatedOn.Value <> DateTime.MinValue Then
            o_CreatedOn = i_itempurchasedetail.CreatedOn
        Else
            o_CreatedOn = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, o_CreatedOn)

		Dim o_LastModifiedBy As Object
        If i_itempurchasedetail.LastModifiedBy IsNot Nothing Then
            o_LastModifiedBy = i_itempurchasedetail.LastModifiedBy
        Else
            o_LastModifiedBy = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, o_LastModifiedBy)

		Dim o_LastModifiedOn As Object
        If i_itempurchasedetail.LastModifiedOn IsNot Nothing AndAlso i_itempurchasedetail.LastModifiedOn.Value <> DateTime.MinValue Then
            o_LastModifiedOn = i_itempurchasedetail.LastModifiedOn
        Else
            o_LastModifiedOn = DBNull.Value
        End If
        db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, o_LastModifiedOn)

        ' Without a transaction the Database object runs the command on a connection it opens
        ' itself. With a transaction the command runs on that transaction's connection, and the
        ' insert commits or rolls back with it.
        Try
            If transaction Is Nothing Then
                ' scope_identity() yields a numeric value; CInt turns it into the Int32 key
                ' returned to the caller.
                ItemPurchaseDetailId = CInt(db.ExecuteScalar(cmd))
            Else
                ItemPurchaseDetailId = CInt(db.ExecuteScalar(cmd, transaction))
            End If
        Catch ex As Exception
            ' Rethrows the caught exception object to the caller; nothing is logged or wrapped
            ' here.
            Throw ex
        Finally
            ' Only a connection this method opened is closed. A caller's transaction needs its
            ' connection to stay open for its later commands and for the commit.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try

    End Sub

#End Region

#Region "Update functions "

    ''' <summary>
    ''' Updates the row whose ItemPurchaseDetailId matches the entity, on the default connection
    ''' with no transaction, and returns the number of rows changed.
    ''' </summary>
    Public Shared Function Update(ByVal i_itempurchasedetail As i_ItemPurchaseDetail) As Int32
        Dim rowsAffected As Int32
        rowsAffected = Update(i_itempurchasedetail, Nothing, Nothing, String.Empty)
        Return (rowsAffected)
    End Function

    ''' <summary>
    ''' Update by key inside the caller's transaction.
    ''' </summary>
    Public Shared Function Update(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal transaction As DbTransaction) As Int32
        Dim rowsAffected As Int32
        rowsAffected = Update(i_itempurchasedetail, Nothing, transaction, String.Empty)
        Return (rowsAffected)
    End Function

    Public Shared Function Update(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim rowsAffected As Int32
        rowsAffected = Update(i_itempurchasedetail, Nothing, transaction, connectionStringName)
        Return (rowsAffected)
    End Function

    ''' <summary>
    ''' When criteria is given, the text replaces the key match. The same values are then written to
    ''' every row the criteria selects, and the entity's ItemPurchaseDetailId is not used.
    ''' </summary>
    Public Shared Function Update(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal criteria As String) As Int32
        Dim rowsAffected As Int32
        rowsAffected = Update(i_itempurchasedetail, criteria, Nothing, String.Empty)
        Return (rowsAffected)
    End Function

    Public Shared Function Update(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Dim rowsAffected As Int32
        rowsAffected = Update(i_itempurchasedetail, criteria, Nothing, connectionStringName)
        Return (rowsAffected)
    End Function

    Public Shared Function Update(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Dim rowsAffected As Int32
        rowsAffected = Update(i_itempurchasedetail, criteria, transaction, String.Empty)
        Return (rowsAffected)
    End Function

    Public Shared Function Update(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If
        Dim rowsAffected As Int32 = 0
        Dim cmd As DbCommand

        ' The builder first collects only the SET assignments. The where clause is appended, and
        ' the update prefix inserted at position 0, only after the code knows that at least one
        ' column is being set.
        Dim sqlBuilder As New StringBuilder()

        If i_itempurchasedetail.ItemPurchaseId IsNot Nothing Then

            ' A separator is needed only when an earlier assignment is already present, so the
            ' first column that is set gets no leading comma.
            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("ItemPurchaseId = {0}", db.BuildParameterName("ItemPurchaseId"))
        End If

        If i_itempurchasedetail.ItemId IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("ItemId = {0}", db.BuildParameterName("ItemId"))
        End If

        If i_itempurchasedetail.Quantity IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Quantity = {0}", db.BuildParameterName("Quantity"))
        End If

        If i_itempurchasedetail.Rate IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Rate = {0}", db.BuildParameterName("Rate"))
        End If

        If i_itempurchasedetail.TotalAmount IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("TotalAmount = {0}", db.BuildParameterName("TotalAmount"))
        End If

        If i_itempurchasedetail.Freight IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Freight = {0}", db.BuildParameterName("Freight"))
        End If

        If i_itempurchasedetail.Tax IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("Tax = {0}", db.BuildParameterName("Tax"))
        End If

        If i_itempurchasedetail.CreatedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
        End If

        ' Unlike Insert, a CreatedOn holding DateTime.MinValue is still included here; the
        ' parameter step further down turns it into NULL.
        If i_itempurchasedetail.CreatedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
        End If

        If i_itempurchasedetail.LastModifiedBy IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
        End If

        If i_itempurchasedetail.LastModifiedOn IsNot Nothing Then

            If Not String.IsNullOrEmpty(sqlBuilder.ToString()) Then
                sqlBuilder.Append(", ")
            End If
            sqlBuilder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
        End If

        ' With no column to set there is no valid statement, so the method returns 0 rows without
        ' sending any command.
        If sqlBuilder.Length = 0 Then
            Return 0
        End If

        ' Nothing or empty criteria means update by key. The key parameter is bound further down
        ' under the same test.
        If String.IsNullOrEmpty(criteria) Then
            sqlBuilder.AppendFormat("  where  ItemPurchaseDetailId = {0}", db.BuildParameterName("ItemPurchaseDetailId"))

        Else
            ' The criteria is placed verbatim after where, so it must be valid SQL over the
            ' i_ItemPurchaseDetail columns; it cannot refer to parameters, because none are bound
            ' for it.
            sqlBuilder.AppendFormat(" where {0}", criteria)
        End If

        ' Adding the prefix last keeps the earlier length test and comma checks working on the SET
        ' list alone.
        sqlBuilder.Insert(0, "update i_ItemPurchaseDetail set ")

        cmd = db.GetSqlStringCommand(sqlBuilder.ToString())

        ' Parameters are added under exactly the same conditions as the SET clauses above. Every
        ' placeholder in the text therefore gets a value, and no unused parameter is sent.
        If i_itempurchasedetail.ItemPurchaseId IsNot Nothing Then
            ' Int32.MinValue acts as the request to store NULL, because Nothing already means
            ' leave this column unchanged.
            If i_itempurchasedetail.ItemPurchaseId.Value = Int32.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("ItemPurchaseId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ItemPurchaseId"), DbType.Int32, i_itempurchasedetail.ItemPurchaseId)
            End If
        End If

        If i_itempurchasedetail.ItemId IsNot Nothing Then
            If i_itempurchasedetail.ItemId.Value = Int32.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("ItemId"), DbType.Int32, i_itempurchasedetail.ItemId)
            End If
        End If

        If i_itempurchasedetail.Quantity IsNot Nothing Then
            ' Decimal columns use Decimal.MinValue as the same NULL marker.
            If i_itempurchasedetail.Quantity.Value = Decimal.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("Quantity"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Quantity"), DbType.Decimal, i_itempurchasedetail.Quantity)
            End If
        End If

        If i_itempurchasedetail.Rate IsNot Nothing Then
            If i_itempurchasedetail.Rate.Value = Decimal.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("Rate"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Rate"), DbType.Decimal, i_itempurchasedetail.Rate)
            End If
        End If

        If i_itempurchasedetail.TotalAmount IsNot Nothing Then
            If i_itempurchasedetail.TotalAmount.Value = Decimal.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("TotalAmount"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("TotalAmount"), DbType.Decimal, i_itempurchasedetail.TotalAmount)
            End If
        End If

        If i_itempurchasedetail.Freight IsNot Nothing Then
            If i_itempurchasedetail.Freight.Value = Decimal.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("Freight"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Freight"), DbType.Decimal, i_itempurchasedetail.Freight)
            End If
        End If

        If i_itempurchasedetail.Tax IsNot Nothing Then
            If i_itempurchasedetail.Tax.Value = Decimal.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("Tax"), DbType.Decimal, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("Tax"), DbType.Decimal, i_itempurchasedetail.Tax)
            End If
        End If

        If i_itempurchasedetail.CreatedBy IsNot Nothing Then
            If i_itempurchasedetail.CreatedBy.Value = Int32.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedBy"), DbType.Int32, i_itempurchasedetail.CreatedBy)
            End If
        End If

        If i_itempurchasedetail.CreatedOn IsNot Nothing Then
            ' For dates, DateTime.MinValue is the NULL marker, matching how Insert treats that
            ' value.
            If i_itempurchasedetail.CreatedOn.Value = DateTime.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, i_itempurchasedetail.CreatedOn)
            End If
        End If

        If i_itempurchasedetail.LastModifiedBy IsNot Nothing Then
            If i_itempurchasedetail.LastModifiedBy.Value = Int32.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedBy"), DbType.Int32, i_itempurchasedetail.LastModifiedBy)
            End If
        End If

        If i_itempurchasedetail.LastModifiedOn IsNot Nothing Then
            If i_itempurchasedetail.LastModifiedOn.Value = DateTime.MinValue Then
                'So that we can insert null in database
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
            Else
                db.AddInParameter(cmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, i_itempurchasedetail.LastModifiedOn)
            End If
        End If

        ' Bound only in key mode, mirroring the where clause choice above; in criteria mode the
        ' SQL has no @ItemPurchaseDetailId placeholder.
        If String.IsNullOrEmpty(criteria) Then
            db.AddInParameter(cmd, db.BuildParameterName("ItemPurchaseDetailId"), DbType.Int32, i_itempurchasedetail.ItemPurchaseDetailId)
        End If

        Try
            If transaction Is Nothing Then
                ' ExecuteNonQuery returns the affected row count: 1 when the key matches, 0 when
                ' no row has it, or any number in criteria mode.
                rowsAffected = db.ExecuteNonQuery(cmd)
            Else
                rowsAffected = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Leaves the connection of a caller-supplied transaction open so that the caller can
            ' run more commands on it and commit.
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try
        Return (rowsAffected)
    End Function

#End Region

#Region "Delete Functions "

    ''' <summary>
    ''' Deletes the row whose key equals the entity's ItemPurchaseDetailId; no other property of the
    ''' entity is read.
    ''' </summary>
    Public Shared Function Delete(ByVal i_itempurchasedetail As i_ItemPurchaseDetail) As Int32
        Dim rowsAffectd As Integer
        rowsAffectd = Delete(i_itempurchasedetail, Nothing, Nothing, String.Empty)
        Return (rowsAffectd)

    End Function

    Public Shared Function Delete(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal transaction As DbTransaction) As Int32
        Dim rowsAffectd As Integer
        rowsAffectd = Delete(i_itempurchasedetail, Nothing, transaction, String.Empty)
        Return (rowsAffectd)
    End Function

    Public Shared Function Delete(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim rowsAffectd As Integer
        rowsAffectd = Delete(i_itempurchasedetail, Nothing, transaction, connectionStringName)
        Return (rowsAffectd)
    End Function

    ''' <summary>
    ''' Deletes every row the criteria matches. The entity goes through as Nothing, so the criteria
    ''' must be non-empty: empty criteria makes the full overload read the key from Nothing, which
    ''' throws NullReferenceException.
    ''' </summary>
    Public Shared Function Delete(ByVal criteria As String) As Int32
        Dim rowsAffectd As Integer
        rowsAffectd = Delete(Nothing, criteria, Nothing, String.Empty)
        Return (rowsAffectd)
    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
        Dim rowsAffectd As Integer
        rowsAffectd = Delete(Nothing, criteria, Nothing, connectionStringName)
        Return (rowsAffectd)

    End Function

    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
        Dim rowsAffectd As Integer
        rowsAffectd = Delete(Nothing, criteria, transaction, String.Empty)
        Return (rowsAffectd)
    End Function

    ''' <summary>
    ''' Full delete, in one of two modes. In key mode the entity supplies ItemPurchaseDetailId. In
    ''' criteria mode the entity is not used and may be Nothing. Returns the number of deleted rows.
    ''' </summary>
    Public Shared Function Delete(ByVal i_itempurchasedetail As i_ItemPurchaseDetail, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
        Dim db As Database
        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim rowsAffected As Int32
        Dim cmd As DbCommand


        Dim sqlBuilder As New StringBuilder()
        sqlBuilder.AppendFormat("delete from i_ItemPurchaseDetail")
        ' Empty criteria selects key mode; the same test below decides whether the key parameter
        ' is bound.
        If String.IsNullOrEmpty(criteria) Then
            sqlBuilder.AppendFormat(" where ItemPurchaseDetailId =  {0}", db.BuildParameterName("ItemPurchaseDetailId"))
        Else
            ' The criteria text becomes the whole where clause. For example, the criteria
            ' ItemPurchaseId = 7 deletes every detail row of that purchase.
            sqlBuilder.AppendFormat(" where {0}", criteria)
        End If

        cmd = db.GetSqlStringCommand(sqlBuilder.ToString())
        If String.IsNullOrEmpty(criteria) Then
            ' Reads the key from the entity, so key mode needs an entity that is not Nothing.
            db.AddInParameter(cmd, db.BuildParameterName("ItemPurchaseDetailId"), DbType.Int32, i_itempurchasedetail.ItemPurchaseDetailId)
        End If
        Try
            If transaction Is Nothing Then
                ' Returns the row count reported by the database; 0 means nothing matched.
                rowsAffected = db.ExecuteNonQuery(cmd)
            Else
                rowsAffected = db.ExecuteNonQuery(cmd, transaction)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If transaction Is Nothing AndAlso cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                cmd.Connection.Close()
            End If

        End Try
        Return (rowsAffected)
    End Function

#End Region

#Region "Retrieve Functions  "

    ''' <summary>
    ''' Builds select * with an optional verbatim where clause and maps each returned row through
    ''' BuildList. Empty or Nothing criteria returns every row of the table, and no match gives an
    ''' empty list rather than Nothing.
    ''' </summary>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of i_ItemPurchaseDetail)
        Dim strSQL As String = "select * from i_ItemPurchaseDetail"
        If Not String.IsNullOrEmpty(criteria) Then
            strSQL = strSQL & " where " & criteria
        End If
        Dim db As Database

        If String.IsNullOrEmpty(connectionStringName) Then
            db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
        Else
            db = DatabaseFactory.CreateDatabase(connectionStringName)
        End If

        Dim dataReader As DbDataReader = Nothing
        Try
            ' BuildList reads the reader to its end before the Finally block closes it, so the
            ' returned list does not depend on the reader staying open.
            dataReader = CType(db.ExecuteReader(CommandType.Text, strSQL), DbDataReader)
            Return (BuildList(dataReader))
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both success and failure, so the reader is closed even when BuildList throws
            ' partway through.
            If Not dataReader Is Nothing Then
                If Not dataReader.IsClosed Then
                    dataReader.Close()
                End If
            End If
        End Try

    End Function

    ''' <summary>
    ''' Every row of the table, from the default connection.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of i_ItemPurchaseDetail)
        Dim i_itempurchasedetailList As List(Of i_ItemPurchaseDetail) = Retrieve(String.Empty, String.Empty)
        Return (i_itempurchasedetailList)
    End Function

    Public Shared Function Retrieve(ByVal criteria As String) As List(Of i_ItemPurchaseDetail)
        Dim i_itempurchasedetailList As List(Of i_ItemPurchaseDetail) = Retrieve(criteria, String.Empty)
        Return (i_itempurchasedetailList)
    End Function


    ''' <summary>
    ''' Builds the key criteria from the integer; for example, 15 gives ItemPurchaseDetailId = 15.
    ''' Returns the first match, or Nothing when no row has that key.
    ''' </summary>
    Public Shared Function RetrieveByKey(ByVal itempurchasedetailid As Int32, ByVal connectionStringName As String) As i_ItemPurchaseDetail

        Dim i_itempurchasedetailList As List(Of i_ItemPurchaseDetail) = Retrieve(String.Format("ItemPurchaseDetailId = {0}", itempurchasedetailid), connectionStringName)
        If i_itempurchasedetailList.Count = 0 Then
            Return (Nothing)
        End If
        Return (i_itempurchasedetailList(0))
    End Function


    Public Shared Function RetrieveByKey(ByVal itempurchasedetailid As Int32) As i_ItemPurchaseDetail

        Return (RetrieveByKey(itempurchasedetailid, String.Empty))
    End Function


    ''' <summary>
    ''' Maps each reader row to a new entity by column name. A NULL column leaves that property at
    ''' its default, which is Nothing for the nullable properties. The reader must expose every
    ''' column named here, which select * provides, and this method does not close it.
    ''' </summary>
    Private Overloads Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of i_ItemPurchaseDetail)

        Dim i_itempurchasedetailList As New List(Of i_ItemPurchaseDetail)
        While dataReader.Read()
            Dim i_itempurchasedetail As New i_ItemPurchaseDetail()
            ' Checking IsDBNull first is needed because CInt, CDec and CDate throw when given
            ' DBNull.
            If Not IsDBNull(dataReader("ItemPurchaseDetailId")) Then
                i_itempurchasedetail.ItemPurchaseDetailId = CInt(dataReader("ItemPurchaseDetailId"))
            End If
            If Not IsDBNull(dataReader("ItemPurchaseId")) Then
                i_itempurchasedetail.ItemPurchaseId = CInt(dataReader("ItemPurchaseId"))
            End If
            If Not IsDBNull(dataReader("ItemId")) Then
                i_itempurchasedetail.ItemId = CInt(dataReader("ItemId"))
            End If
            If Not IsDBNull(dataReader("Quantity")) Then
                ' CDec converts whatever numeric type the provider returns for the column into
                ' Decimal.
                i_itempurchasedetail.Quantity = CDec(dataReader("Quantity"))
            End If
            If Not IsDBNull(dataReader("Rate")) Then
                i_itempurchasedetail.Rate = CDec(dataReader("Rate"))
            End If
            If Not IsDBNull(dataReader("TotalAmount")) Then
                i_itempurchasedetail.TotalAmount = CDec(dataReader("TotalAmount"))
            End If
            If Not IsDBNull(dataReader("Freight")) Then
                i_itempurchasedetail.Freight = CDec(dataReader("Freight"))
            End If
            If Not IsDBNull(dataReader("Tax")) Then
                i_itempurchasedetail.Tax = CDec(dataReader("Tax"))
            End If
            If Not IsDBNull(dataReader("CreatedBy")) Then
                i_itempurchasedetail.CreatedBy = CInt(dataReader("CreatedBy"))
            End If
            If Not IsDBNull(dataReader("CreatedOn")) Then
                i_itempurchasedetail.CreatedOn = CDate(dataReader("CreatedOn"))
            End If
            If Not IsDBNull(dataReader("LastModifiedBy")) Then
                i_itempurchasedetail.LastModifiedBy = CInt(dataReader("LastModifiedBy"))
            End If
            If Not IsDBNull(dataReader("LastModifiedOn")) Then
                i_itempurchasedetail.LastModifiedOn = CDate(dataReader("LastModifiedOn"))
            End If

            i_itempurchasedetailList.Add(i_itempurchasedetail)
        End While

        Return (i_itempurchasedetailList)
    End Function

    ''' <summary>
    ''' Copies a DataTable into entities by matching each public property of i_ItemPurchaseDetail to
    ''' a column of the same name. Returns Nothing, not an empty list, when the table has no rows.
    ''' </summary>
    Public Overloads Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of i_ItemPurchaseDetail)
        If (dt.Rows.Count = 0) Then
            Return Nothing
        End If
        Dim i_itempurchasedetailList As New List(Of i_ItemPurchaseDetail)
        Dim i_itempurchasedetail As i_ItemPurchaseDetail = New i_ItemPurchaseDetail()
        Dim dr As DataRow
        ' The property list is read once from a spare instance and reused for every row.
        Dim propertyArray As PropertyInfo() = i_itempurchasedetail.[GetType]().GetProperties()
        Dim objectCounter As Integer = 0
        While (objectCounter < dt.Rows.Count)
            dr = dt.Rows(objectCounter)
            i_itempurchasedetail = New i_ItemPurchaseDetail()
            For Each [property] As PropertyInfo In propertyArray
                ' Every property needs a column with its name, or the DataRow indexer throws.
                ' DBNull becomes Nothing, so the nullable properties end up empty.
                If (dr([property].Name) Is DBNull.Value) Then
                    [property].SetValue(i_itempurchasedetail, Nothing, Nothing)
                Else
                    ' The column value must be assignable to the property type, for example an
                    ' Int32 value to a Nullable(Of Int32) property; otherwise SetValue throws.
                    [property].SetValue(i_itempurchasedetail, dr([property].Name), Nothing)
                End If
            Next
            i_itempurchasedetailList.Add(i_itempurchasedetail)
            objectCounter = objectCounter + 1
        End While
        i_itempurchasedetail = Nothing
        propertyArray = Nothing
        Return (i_itempurchasedetailList)

    End Function


    ''' <summary>
    ''' Builds a DataTable whose columns are the public properties of the first list item and whose
    ''' rows hold each item's values. Returns Nothing for an empty list.
    ''' </summary>
    Public Overloads Shared Function ToDataTable(ByVal i_itempurchasedetailList As List(Of i_ItemPurchaseDetail)) As DataTable
        If (i_itempurchasedetailList.Count = 0) Then
            Return Nothing
        End If
        ' Columns come from the first element's runtime type, so every element is expected to
        ' expose the same properties.
        Dim propertyArray As PropertyInfo() = i_itempurchasedetailList.Item(0).[GetType]().GetProperties()
        Dim dataTable As New DataTable()
        Dim dr As DataRow
        Dim objectCounter As Integer = 0
        While (objectCounter < propertyArray.Length)
            Dim [property] As PropertyInfo = propertyArray(objectCounter)
            ' DataColumn does not accept a Nullable type, so the inner type name is cut out of the
            ' type's text form: System.Nullable`1[System.Int32] becomes System.Int32 after cutting
            ' at the first [ and removing both brackets. Type.GetType then resolves that name
            ' case-insensitively and without throwing.
            If ([property].PropertyType.IsGenericType) Then
                dataTable.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
            Else
                dataTable.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
            End If
            objectCounter = objectCounter + 1
        End While

        objectCounter = 0
        While (objectCounter < i_itempurchasedetailList.Count)
            dr = dataTable.NewRow()
            Dim i_itempurchasedetail As i_ItemPurchaseDetail = i_itempurchasedetailList.Item(objectCounter)
            For Each [property] As PropertyInfo In propertyArray
                ' A missing value is stored as DBNull.Value, the form a DataRow uses for an empty
                ' column, instead of Nothing.
                If ([property].GetValue(i_itempurchasedetail, Nothing) Is Nothing) Then
                    dr([property].Name) = DBNull.Value
                Else
                    dr([property].Name) = [property].GetValue(i_itempurchasedetail, Nothing)
                End If
            Next
            ' Each row is added only after all of its property values are filled in.
            dataTable.Rows.Add(dr)
            objectCounter = (objectCounter + 1)
        End While
        dr = Nothing
        propertyArray = Nothing
        Return (dataTable)
    End Function

#End Region

End Class
End Namespace
