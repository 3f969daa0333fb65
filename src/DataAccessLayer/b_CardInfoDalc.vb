#Region " Namespace Imports "

Imports System.Text
Imports System.Reflection
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data


#End Region

Namespace DataAccessLayer
  ''' <summary>
  ''' Data access for the b_CardInfo table. Every member is Shared and builds its own Database
  ''' object for each call. Any method that takes no transaction opens and closes its own
  ''' connection.
  ''' </summary>
  Public Class b_CardInfoDalc

#Region " Insert method "

    ''' <summary>
    ''' Inserts the b_CardInfo record in the database.
    ''' </summary>
    ''' <param name="b_cardinfo">b_cardinfo record to be inserted in the database</param>
    Public Overloads Shared Sub Insert(ByVal b_cardinfo As b_CardInfo)

      Insert(b_cardinfo, Nothing, String.Empty)

    End Sub

    ''' <summary>
    ''' Inserts the b_CardInfo record in the database.
    ''' </summary>
    ''' <param name="b_cardinfo">b_cardinfo record to be inserted in the database</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    Public Overloads Shared Sub Insert(ByVal b_cardinfo As b_CardInfo, ByVal connectionStringName As String)

      Insert(b_cardinfo, Nothing, connectionStringName)

    End Sub

    ''' <summary>
    ''' Inserts the b_CardInfo record in the database.
    ''' </summary>
    ''' <param name="b_cardinfo">b_cardinfo record to be inserted in the database</param>
    ''' <param name="transaction">Transaction to which the command be enrolled</param>
    Public Overloads Shared Sub Insert(ByVal b_cardinfo As b_CardInfo, ByVal transaction As DbTransaction)

      Insert(b_cardinfo, transaction, String.Empty)

    End Sub

    ''' <summary>
    ''' Inserts the b_CardInfo record in the database.
    ''' </summary>
    ''' <param name="b_cardinfo">b_cardinfo record to be inserted in the database</param>
    ''' <param name="transaction">Transaction to which the command be enrolled</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    Public Overloads Shared Sub Insert(ByVal b_cardinfo As b_CardInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String)

      Dim db As Database
      ' An empty or Nothing name falls back to the name held by ConfigManager, which is why the
      ' shorter overloads pass String.Empty.
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCmd As DbCommand
      Dim objValue As Object

      Dim sqlCmd As New StringBuilder
      sqlCmd.Append("insert into b_CardInfo(")
      ' The column list and the placeholder list below must stay in the same order, because values
      ' are matched to columns by position in the statement.
      sqlCmd.Append("[CardNo], [AccountId], [IssueDate], [ValidUpTo], [CardType], [IsActive], [EnteredBy], [PassedBy], [IsPassed], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
      sqlCmd.Append(") values( ")
      sqlCmd.AppendFormat("{0}", db.BuildParameterName("CardNo"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("AccountId"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("IssueDate"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("ValidUpTo"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("CardType"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("IsActive"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("EnteredBy"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("PassedBy"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("IsPassed"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("LastModifyBy"))
      sqlCmd.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
      sqlCmd.Append(")")

      dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())

      ' Insert always writes all thirteen columns, so a property without a value is stored as NULL
      ' instead of being skipped. This differs from Update, which leaves such columns unchanged.
      If b_cardinfo.CardNo IsNot Nothing Then
        objValue = b_cardinfo.CardNo
      Else
        objValue = DBNull.Value
      End If
      ' The parameter name is built by the same BuildParameterName call as its placeholder, so the
      ' two match for whichever database provider is configured.
      db.AddInParameter(dbCmd, db.BuildParameterName("CardNo"), DbType.String, objValue)

      If b_cardinfo.AccountId.HasValue Then
        objValue = b_cardinfo.AccountId
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("AccountId"), DbType.Int32, objValue)

      If b_cardinfo.IssueDate.HasValue AndAlso b_cardinfo.IssueDate.Value <> DateTime.MinValue Then
        objValue = b_cardinfo.IssueDate
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("IssueDate"), DbType.DateTime, objValue)

      If b_cardinfo.ValidUpTo.HasValue AndAlso b_cardinfo.ValidUpTo.Value <> DateTime.MinValue Then
        objValue = b_cardinfo.ValidUpTo
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("ValidUpTo"), DbType.DateTime, objValue)

      If b_cardinfo.CardType IsNot Nothing Then
        objValue = b_cardinfo.CardType
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("CardType"), DbType.String, objValue)

      If b_cardinfo.IsActive.HasValue Then
        objValue = b_cardinfo.IsActive
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("IsActive"), DbType.Boolean, objValue)

      If b_cardinfo.EnteredBy.HasValue Then
        objValue = b_cardinfo.EnteredBy
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, objValue)

      If b_cardinfo.PassedBy.HasValue Then
        objValue = b_cardinfo.PassedBy
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("PassedBy"), DbType.Int32, objValue)

      If b_cardinfo.IsPassed.HasValue Then
        objValue = b_cardinfo.IsPassed
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("IsPassed"), DbType.Boolean, objValue)

      If b_cardinfo.CreatedBy.HasValue Then
        objValue = b_cardinfo.CreatedBy
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, objValue)

      If b_cardinfo.CreatedOn.HasValue AndAlso b_cardinfo.CreatedOn.Value <> DateTime.MinValue Then
        objValue = b_cardinfo.CreatedOn
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, objValue)

      If b_cardinfo.LastModifyBy.HasValue Then
        objValue = b_cardinfo.LastModifyBy
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, objValue)

      If b_cardinfo.LastModifiedOn.HasValue AndAlso b_cardinfo.LastModifiedOn.Value <> DateTime.MinValue Then
        objValue = b_cardinfo.LastModifiedOn
      Else
        objValue = DBNull.Value
      End If
      db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objValue)

      Try
        If transaction Is Nothing Then
          db.ExecuteScalar(dbCmd)
        Else
          db.ExecuteScalar(dbCmd, transaction)
        End If

      Catch ex As Exception
        Throw ex
      Finally
        ' The connection is closed here only when no transaction was given. With a transaction,
        ' the connection belongs to the caller and must stay open until the caller commits or
        ' rolls back.
        If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
          dbCmd.Connection.Close()
        End If
      End Try
    End Sub

#End Region

#Region " Update method "

    ''' <summary>
    ''' Updates a record in the b_CardInfo table.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be used for updating the record.</param>
    ''' <returns>Returns number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_cardinfo As b_CardInfo) As Integer

      ' Passing Nothing for the criteria selects the update by CardNo.
      Update = Update(b_cardinfo, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the b_CardInfo table.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be used for updating the record.</param>
    ''' <param name="transaction">Transaction to which the command be enrolled.</param>
    ''' <returns>Returns number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_cardinfo As b_CardInfo, ByVal transaction As DbTransaction) As Integer

      Update = Update(b_cardinfo, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the b_CardInfo table.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be used for updating the record.</param>
    ''' <param name="transaction">Transaction to which the command be enrolled.</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    ''' <returns>Returns number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_cardinfo As b_CardInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

      Update = Update(b_cardinfo, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates a record in the b_CardInfo table.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be used for updating the record.</param>
    ''' <param name="criteria">Criteria to be used for updating b_cardinfo.</param>
    ''' <returns>Returns number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_cardinfo As b_CardInfo, ByVal criteria As String) As Integer

      Update = Update(b_cardinfo, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the b_CardInfo table.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be used for updating the record.</param>
    ''' <param name="criteria">Criteria to be used for updating b_cardinfo.</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    ''' <returns>Returns number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_cardinfo As b_CardInfo, ByVal criteria As String, ByVal connectionStringName As String) As Integer

      Update = Update(b_cardinfo, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Updates a record in the b_CardInfo table.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be used for updating the record.</param>
    ''' <param name="criteria">Criteria to be used for updating b_cardinfo.</param>
    ''' <param name="transaction">Transaction to which the command be enrolled.</param>
    ''' <returns>Returns number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_cardinfo As b_CardInfo, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

      Update = Update(b_cardinfo, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Updates a record in the b_CardInfo table.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be used for updating the record.</param>
    ''' <param name="criteria">Criteria to be used for updating b_cardinfo.</param>
    ''' <param name="transaction">Transaction to which the command be enrolled.</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    ''' <returns>Returns number of records updated.</returns>
    Public Overloads Shared Function Update(ByVal b_cardinfo As b_CardInfo, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCmd As DbCommand

      Dim sqlCmd As New StringBuilder

      ' Only fields that hold a value go into the SET list, so an empty field leaves its column
      ' unchanged rather than clearing it. If no field other than CardNo holds a value, the SET
      ' list is empty, no statement is sent and 0 is returned.
      If b_cardinfo.AccountId.HasValue Then
        ' A comma is added only before the second and later assignments.
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("AccountId = {0}", db.BuildParameterName("AccountId"))
      End If

      If b_cardinfo.IssueDate.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("IssueDate = {0}", db.BuildParameterName("IssueDate"))
      End If

      If b_cardinfo.ValidUpTo.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("ValidUpTo = {0}", db.BuildParameterName("ValidUpTo"))
      End If

      If b_cardinfo.CardType IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("CardType = {0}", db.BuildParameterName("CardType"))
      End If

      If b_cardinfo.IsActive.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
      End If

      If b_cardinfo.EnteredBy.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("EnteredBy = {0}", db.BuildParameterName("EnteredBy"))
      End If

      If b_cardinfo.PassedBy.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("PassedBy = {0}", db.BuildParameterName("PassedBy"))
      End If

      If b_cardinfo.IsPassed.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("IsPassed = {0}", db.BuildParameterName("IsPassed"))
      End If

      If b_cardinfo.CreatedBy.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
      End If

      If b_cardinfo.CreatedOn.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
      End If

      If b_cardinfo.LastModifyBy.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
      End If

      If b_cardinfo.LastModifiedOn.HasValue Then
        If Not String.IsNullOrEmpty(sqlCmd.ToString()) Then
          sqlCmd.Append(", ")
        End If
        sqlCmd.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
      End If

      If sqlCmd.Length = 0 Then
          Return 0
      End If

      ' With no criteria the row is found by CardNo, and CardNo is never in the SET list, so this
      ' path cannot change a card's key. With criteria the text follows "where" as given, and the
      ' same values are written to every matching row.
      If String.IsNullOrEmpty(criteria) Then
        sqlCmd.AppendFormat("  where  CardNo = {0}", db.BuildParameterName("CardNo"))
      Else
        sqlCmd.AppendFormat(" where {0}", criteria)
      End If

      ' The "update b_CardInfo set " prefix is inserted only after the SET list is complete,
      ' because each comma test above checks whether the builder is still empty. Appending the
      ' prefix first would make that test always true and put a comma before the first assignment.
      sqlCmd.Insert(0, "update b_CardInfo set ")
      dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())

      ' Each parameter below is added under exactly the same condition that placed its placeholder
      ' in the SET list, so every placeholder gets one parameter and no extra ones are sent. A
      ' change to one block must be mirrored in the other.
      If b_cardinfo.AccountId.HasValue Then
        ' Integer.MinValue and Date.MinValue are the only way to write NULL through Update, since
        ' a field without a value is left out of the statement. For example, IssueDate =
        ' Date.MinValue with every other field except CardNo empty gives "update b_CardInfo set
        ' IssueDate = <param> where CardNo = <param>", with DBNull sent for IssueDate.
        If b_cardinfo.AccountId.Value = Integer.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("AccountId"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("AccountId"), DbType.Int32, b_cardinfo.AccountId)
        End If
      End If

      If b_cardinfo.IssueDate.HasValue Then
        If b_cardinfo.IssueDate.Value = Date.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("IssueDate"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("IssueDate"), DbType.DateTime, b_cardinfo.IssueDate)
        End If
      End If

      If b_cardinfo.ValidUpTo.HasValue Then
        If b_cardinfo.ValidUpTo.Value = Date.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("ValidUpTo"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("ValidUpTo"), DbType.DateTime, b_cardinfo.ValidUpTo)
        End If
      End If

      ' CardType, IsActive and IsPassed have no NULL marker, so Update can change them to another
      ' value but cannot clear them.
      If b_cardinfo.CardType IsNot Nothing Then
        db.AddInParameter(dbCmd, db.BuildParameterName("CardType"), DbType.String, b_cardinfo.CardType)
      End If

      If b_cardinfo.IsActive.HasValue Then
        db.AddInParameter(dbCmd, db.BuildParameterName("IsActive"), DbType.Boolean, b_cardinfo.IsActive)
      End If

      If b_cardinfo.EnteredBy.HasValue Then
        If b_cardinfo.EnteredBy.Value = Integer.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("EnteredBy"), DbType.Int32, b_cardinfo.EnteredBy)
        End If
      End If

      If b_cardinfo.PassedBy.HasValue Then
        If b_cardinfo.PassedBy.Value = Integer.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("PassedBy"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("PassedBy"), DbType.Int32, b_cardinfo.PassedBy)
        End If
      End If

      If b_cardinfo.IsPassed.HasValue Then
        db.AddInParameter(dbCmd, db.BuildParameterName("IsPassed"), DbType.Boolean, b_cardinfo.IsPassed)
      End If

      If b_cardinfo.CreatedBy.HasValue Then
        If b_cardinfo.CreatedBy.Value = Integer.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("CreatedBy"), DbType.Int32, b_cardinfo.CreatedBy)
        End If
      End If

      If b_cardinfo.CreatedOn.HasValue Then
        If b_cardinfo.CreatedOn.Value = Date.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("CreatedOn"), DbType.DateTime, b_cardinfo.CreatedOn)
        End If
      End If

      If b_cardinfo.LastModifyBy.HasValue Then
        If b_cardinfo.LastModifyBy.Value = Integer.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("LastModifyBy"), DbType.Int32, b_cardinfo.LastModifyBy)
        End If
      End If

      If b_cardinfo.LastModifiedOn.HasValue Then
        If b_cardinfo.LastModifiedOn.Value = Date.MinValue Then
          db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(dbCmd, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, b_cardinfo.LastModifiedOn)
        End If
      End If

      ' The CardNo parameter exists only on the key path, matching the placeholder added only
      ' there.
      If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(dbCmd, db.BuildParameterName("CardNo"), DbType.String, b_cardinfo.CardNo)
      End If

      Try
        If transaction Is Nothing Then
          Update = db.ExecuteNonQuery(dbCmd)
        Else
          Update = db.ExecuteNonQuery(dbCmd, transaction)
        End If
      Catch ex As Exception
        Throw ex
      Finally
        If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
          dbCmd.Connection.Close()
        End If
      End Try
    End Function

#End Region

#Region " Delete method "

    ''' <summary>
    ''' Deletes a record from the b_CardInfo table by its primary key.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be deleted in the table.</param>
    ''' <returns>Returns number of records deleted.</returns>
    Public Overloads Shared Function Delete(ByVal b_cardinfo As b_CardInfo) As Integer

      ' Passing Nothing for the criteria selects the delete by CardNo, using the given record's
      ' key.
      Delete = Delete(b_cardinfo, Nothing, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the b_CardInfo table by its primary key.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be deleted in the table.</param>
    ''' <param name="transaction">Transaction to which the command be enrolled.</param>
    ''' <returns>Returns number of records deleted.</returns>
    Public Overloads Shared Function Delete(ByVal b_cardinfo As b_CardInfo, ByVal transaction As DbTransaction) As Integer

      Delete = Delete(b_cardinfo, Nothing, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes a record from the b_CardInfo table by its primary key.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be deleted in the table.</param>
    ''' <param name="transaction">Transaction to which the command be enrolled.</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    ''' <returns>Returns number of records deleted.</returns>
    Public Overloads Shared Function Delete(ByVal b_cardinfo As b_CardInfo, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

      Delete = Delete(b_cardinfo, Nothing, transaction, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes records from the b_CardInfo table by criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria to be used in deleting b_CardInfo records.</param>
    ''' <returns>Returns No of records deleted.</returns>
    Public Overloads Shared Function Delete(ByVal criteria As String) As Integer

      ' No record is passed on this path, so the criteria must not be empty, because the key path
      ' reads CardNo from the record.
      Delete = Delete(Nothing, criteria, Nothing, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes records from the b_CardInfo table by criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria to be used in deleting b_CardInfo records.</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    ''' <returns>Returns No of records deleted.</returns>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer

      Delete = Delete(Nothing, criteria, Nothing, connectionStringName)

    End Function

    ''' <summary>
    ''' Deletes records from the b_CardInfo table by criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria to be used in deleting b_CardInfo records.</param>
    ''' <param name="transaction">Transaction to which the command be enrolled.</param>
    ''' <returns>Returns No of records deleted.</returns>
    Public Overloads Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer

      Delete = Delete(Nothing, criteria, transaction, String.Empty)

    End Function

    ''' <summary>
    ''' Deletes records from the b_CardInfo table by primary key or by criteria.
    ''' </summary>
    ''' <param name="b_cardinfo">b_CardInfo record to be deleted when no criteria is given.</param>
    ''' <param name="criteria">Criteria to be used in deleting b_CardInfo records.</param>
    ''' <param name="transaction">Transaction to which the command be enrolled.</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    ''' <returns>Returns number of records deleted.</returns>
    Public Overloads Shared Function Delete(ByVal b_cardinfo As b_CardInfo, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer

      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dbCmd As DbCommand

      Dim sqlCmd As New StringBuilder
      sqlCmd.AppendFormat("delete from b_CardInfo")
      ' With empty criteria one card is deleted by its CardNo, and b_cardinfo must not be Nothing.
      ' With criteria, b_cardinfo is ignored and may be Nothing, and every matching row is
      ' deleted.
      If String.IsNullOrEmpty(criteria) Then
        sqlCmd.AppendFormat(" where CardNo =  {0}", db.BuildParameterName("CardNo"))
      Else
        sqlCmd.AppendFormat(" where {0}", criteria)
      End If

      dbCmd = db.GetSqlStringCommand(sqlCmd.ToString())
      If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(dbCmd, db.BuildParameterName("CardNo"), DbType.String, b_cardinfo.CardNo)

      End If

      Try
        If transaction Is Nothing Then
          Delete = db.ExecuteNonQuery(dbCmd)
        Else
          Delete = db.ExecuteNonQuery(dbCmd, transaction)
        End If

      Catch ex As Exception
        Throw ex
      Finally
        If transaction Is Nothing AndAlso dbCmd.Connection IsNot Nothing AndAlso dbCmd.Connection.State = ConnectionState.Open Then
          dbCmd.Connection.Close()
        End If
      End Try
    End Function

#End Region

#Region " Retrieve|Select method  "

    ''' <summary>
    ''' Retrieves records from the b_CardInfo table by criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria to be used in retrieving b_CardInfo records.</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    ''' <returns>Returns a list of b_CardInfo objects.</returns>
    Public Overloads Shared Function Retrieve(criteria As String, connectionStringName As String) As List(Of b_CardInfo)

      Dim db As Database
      Dim str_Sql As String = "select * from b_CardInfo"

      ' The criteria are appended as the raw text of the WHERE clause. With empty or Nothing
      ' criteria, the whole table is returned.
      If Not String.IsNullOrEmpty(criteria) Then
        str_Sql += " where " + criteria
      End If

      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If

      Dim dataReader As IDataReader = Nothing
      Try

        dataReader = db.ExecuteReader(CommandType.Text, str_Sql)

        ' The list is fully read before the Finally block closes the reader, so no data is lost
        ' when the reader is closed.
        Retrieve = BuildList(dataReader)

      Catch ex As Exception
        Throw ex
      Finally
        If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then
          dataReader.Close()
        End If
      End Try

    End Function

    ''' <summary>
    ''' Retrieves all records from the b_CardInfo table.
    ''' </summary>
    ''' <returns>Returns a list of b_CardInfo objects.</returns>
    Public Overloads Shared Function Retrieve() As List(Of b_CardInfo)

      ' Empty criteria and an empty connection name return every row, using the default connection
      ' string.
      Retrieve = Retrieve(String.Empty, String.Empty)

    End Function

    ''' <summary>
    ''' Retrieves records from the b_CardInfo table by criteria.
    ''' </summary>
    ''' <param name="criteria">Criteria to be used in retrieving b_CardInfo records.</param>
    ''' <returns>Returns a list of b_CardInfo objects.</returns>
    Public Overloads Shared Function Retrieve(ByVal criteria As String) As List(Of b_CardInfo)

      Retrieve = Retrieve(criteria, String.Empty)

    End Function


    ''' <summary>
    ''' Retrieves a record from the b_CardInfo table by its primary key.
    ''' </summary>
    ''' <param name="cardno">Primary key cardno of b_CardInfo.</param>
    ''' <param name="connectionStringName">Database connection string used</param>
    ''' <returns>Returns an b_CardInfo object.</returns>
    Public Overloads Shared Function RetrieveByKey(ByVal cardno As String, ByVal connectionStringName As String) As b_CardInfo

      ' Single quotes are doubled so the card number stays one string literal inside the criteria,
      ' so 12'34 becomes CardNo = '12''34'. A card number of Nothing is searched for as the empty
      ' string.
      Dim list As List(Of b_CardInfo) = Retrieve(String.Format("CardNo = '{0}'", If(cardno, String.Empty).Replace("'", "''")), connectionStringName)

      ' When no row matches, the result is Nothing. When several rows match, the first in reader
      ' order is returned.
      If list.Count = 0 Then
        Return Nothing
      End If

      Return list(0)

    End Function

    ''' <summary>
    ''' Retrieves a record from the b_CardInfo table by its primary key.
    ''' </summary>
    ''' <param name="cardno">Primary key cardno of b_CardInfo.</param>
    ''' <returns>Returns an b_CardInfo object.</returns>
    Public Overloads Shared Function RetrieveByKey(ByVal cardno As String) As b_CardInfo

      RetrieveByKey = RetrieveByKey(cardno, String.Empty)

    End Function


    ''' <summary>
    ''' Columns are read by name, so the result set must contain all thirteen columns. A NULL column
    ''' leaves its property without a value rather than setting a default.
    ''' </summary>
    Private Shared Function BuildList(dataReader As IDataReader) As List(Of b_CardInfo)

      BuildList = New List(Of b_CardInfo)
      While dataReader.Read()

        Dim b_cardinfo As New b_CardInfo()
        If Not IsDBNull(dataReader("CardNo")) Then
          b_cardinfo.CardNo = CType(dataReader("CardNo"), String)
        End If

        If Not IsDBNull(dataReader("AccountId")) Then
          b_cardinfo.AccountId = CType(dataReader("AccountId"), Int32)
        End If

        If Not IsDBNull(dataReader("IssueDate")) Then
          b_cardinfo.IssueDate = CType(dataReader("IssueDate"), Date)
        End If

        If Not IsDBNull(dataReader("ValidUpTo")) Then
          b_cardinfo.ValidUpTo = CType(dataReader("ValidUpTo"), Date)
        End If

        If Not IsDBNull(dataReader("CardType")) Then
          b_cardinfo.CardType = CType(dataReader("CardType"), String)
        End If

        If Not IsDBNull(dataReader("IsActive")) Then
          b_cardinfo.IsActive = CType(dataReader("IsActive"), Boolean)
        End If

        If Not IsDBNull(dataReader("EnteredBy")) Then
          b_cardinfo.EnteredBy = CType(dataReader("EnteredBy"), Int32)
        End If

        If Not IsDBNull(dataReader("PassedBy")) Then
          b_cardinfo.PassedBy = CType(dataReader("PassedBy"), Int32)
        End If

        If Not IsDBNull(dataReader("IsPassed")) Then
          b_cardinfo.IsPassed = CType(dataReader("IsPassed"), Boolean)
        End If

        If Not IsDBNull(dataReader("CreatedBy")) Then
          b_cardinfo.CreatedBy = CType(dataReader("CreatedBy"), Int32)
        End If

        If Not IsDBNull(dataReader("CreatedOn")) Then
          b_cardinfo.CreatedOn = CType(dataReader("CreatedOn"), Date)
        End If

        If Not IsDBNull(dataReader("LastModifyBy")) Then
          b_cardinfo.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)
        End If

        If Not IsDBNull(dataReader("LastModifiedOn")) Then
          b_cardinfo.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
        End If

        BuildList.Add(b_cardinfo)

      End While

    End Function
#End Region

#Region " ToDataTable "

    Public Overloads Shared Function ToListOfObjects(dt As DataTable) As List(Of b_CardInfo)
      ' A table with no rows gives Nothing rather than an empty list, and a table that is Nothing
      ' fails with a NullReferenceException.
      If dt.Rows.Count = 0 Then
        Return Nothing
      End If

      Dim b_cardinfoList As New List(Of b_CardInfo)
      ' This instance is used only to read the property list and is replaced for every row.
      Dim b_cardinfo As New b_CardInfo()
      Dim properties As PropertyInfo() = b_cardinfo.[GetType]().GetProperties()

      For i As Integer = 0 To dt.Rows.Count - 1
        Dim dr As DataRow = dt.Rows(i)
        b_cardinfo = New b_CardInfo()

        For Each pi As PropertyInfo In properties

          ' Every public property of b_CardInfo needs a column of the same name in the table,
          ' because a missing column makes the row indexer throw. Values are assigned without
          ' conversion, so each column's type must match its property, for example an Int32 column
          ' for an Integer? property.
          If dr(pi.Name) Is DBNull.Value Then
            pi.SetValue(b_cardinfo, Nothing, Nothing)
          Else
            pi.SetValue(b_cardinfo, dr(pi.Name), Nothing)
          End If
        Next
        b_cardinfoList.Add(b_cardinfo)
      Next
      b_cardinfo = Nothing
      properties = Nothing

      Return b_cardinfoList
    End Function


    Public Overloads Shared Function ToDataTable(b_cardinfoList As List(Of b_CardInfo)) As DataTable
      ' An empty list gives Nothing, not an empty table, so callers must check for Nothing. A list
      ' that is Nothing fails here with a NullReferenceException.
      If b_cardinfoList.Count = 0 Then
        Return Nothing
      End If

      Dim dr As DataRow
      Dim b_cardinfo As b_CardInfo
      ' The columns come from the first element's runtime type, so every element must be of that
      ' same type for the GetValue calls below.
      Dim properties As PropertyInfo() = b_cardinfoList(0).[GetType]().GetProperties()
      Dim dt As New DataTable()

      Dim i As Integer = 0
      While i < properties.Length
        Dim pi As PropertyInfo = properties(i)
        ' DataColumn is given the underlying type of a Nullable(Of T) property. Its name is cut
        ' from the type's text, so "System.Nullable`1[System.Int32]" becomes "System.Int32". The
        ' name is resolved without an assembly qualifier, with case ignored, so T must be a type
        ' that Type.GetType finds from a bare name, as the System types here are.
        If pi.PropertyType.IsGenericType Then
          dt.Columns.Add(New DataColumn(pi.Name, Type.[GetType](pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
          dt.Columns.Add(New DataColumn(pi.Name, pi.PropertyType))
        End If
        i += 1
      End While

      i = 0
      While i < b_cardinfoList.Count
        b_cardinfo = b_cardinfoList(i)

        dr = dt.NewRow()
        For Each pi As PropertyInfo In properties

          ' A property without a value is stored as DBNull.Value, the value a DataRow uses for a
          ' missing value.
          If pi.GetValue(b_cardinfo, Nothing) Is Nothing Then
            dr(pi.Name) = DBNull.Value
          Else
            dr(pi.Name) = pi.GetValue(b_cardinfo, Nothing)
          End If
        Next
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
