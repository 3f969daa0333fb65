Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.VisualBasic
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.Common
Imports Pelravia.Practices.EnterpriseLibrary.Data

Namespace DataAccessLayer
	''' <summary>
	''' This class is Data access class for the table 's_DesignationWiseSlab' 
	''' </summary>
  Public Class s_DesignationWiseSlabDalc

#Region "Insert method "
    ''' <summary>
    ''' This method inserts an new record into the s_DesignationWiseSlab table.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <remarks></remarks>
    Public Shared Sub Insert(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab)
      Dim DesignationWiseSlabId As Int32 = 0
      Insert(s_designationwiseslab, Nothing, String.Empty, DesignationWiseSlabId)
    End Sub
    ''' <summary>
    ''' This method inserts an new record into the s_DesignationWiseSlab table.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="connectionStringName">Connection string name which indicates the to which database user wants to connect.</param>
    Public Shared Sub Insert(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal connectionStringName As String)
      Dim DesignationWiseSlabId As Int32 = 0
      Insert(s_designationwiseslab, Nothing, connectionStringName, DesignationWiseSlabId)
    End Sub
    ''' <summary>
    ''' This method inserts an new record into the s_DesignationWiseSlab table.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="DesignationWiseSlabId">It will be filled with newly inserted record's DesignationWiseSlabId field value </param>
    Public Shared Sub Insert(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByRef DesignationWiseSlabId As Int32)
      Insert(s_designationwiseslab, Nothing, String.Empty, DesignationWiseSlabId)
    End Sub
    ''' <summary>
    ''' This method inserts an new record into the s_DesignationWiseSlab table.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="DesignationWiseSlabId">It will be filled with newly inserted record's DesignationWiseSlabId field value </param>
    Public Shared Sub Insert(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal connectionStringName As String, ByRef DesignationWiseSlabId As Int32)
      Insert(s_designationwiseslab, Nothing, connectionStringName, DesignationWiseSlabId)
    End Sub
    ''' <summary>
    ''' This method inserts an new record into the s_DesignationWiseSlab table.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    ''' <param name="DesignationWiseSlabId">It will be filled with newly inserted record's DesignationWiseSlabId field value </param>
    Public Shared Sub Insert(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal transaction As DbTransaction, ByRef DesignationWiseSlabId As Int32)
      Insert(s_designationwiseslab, transaction, String.Empty, DesignationWiseSlabId)
    End Sub
    ''' <summary>
    ''' This method inserts an new record into the s_DesignationWiseSlab table.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    Public Shared Sub Insert(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
      Dim DesignationWiseSlabId As Int32 = 0
      Insert(s_designationwiseslab, transaction, connectionStringName, DesignationWiseSlabId)
    End Sub
    ''' <summary>
    ''' This method inserts an new record into the s_DesignationWiseSlab table.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    Public Shared Sub Insert(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal transaction As DbTransaction)
      Dim DesignationWiseSlabId As Int32 = 0
      Insert(s_designationwiseslab, transaction, String.Empty, DesignationWiseSlabId)
    End Sub
    ''' <summary>
    ''' This method inserts an new record into the s_DesignationWiseSlab table.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    ''' <param name="DesignationWiseSlabId">It will be filled with newly inserted record's DesignationWiseSlabId field value </param>
    ''' <remarks>It contains sql statement for Microsoft Sql Server database.  </remarks>
    Public Shared Sub Insert(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef DesignationWiseSlabId As Int32)
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dbCommand As DbCommand
      Dim sqlQuery As StringBuilder = New StringBuilder
      Dim _Object As Object

      sqlQuery.Append("insert into s_DesignationWiseSlab(")
      sqlQuery.Append("[DesignationID], [StepId], [AllowanceDeductionID], [Amount], [WithEffectFrom], [GovtG_L], [Scale], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn], [entrydate], [OrgElementId]")
      sqlQuery.Append(") values( ")
      sqlQuery.AppendFormat("{0}",db.BuildParameterName("DesignationID"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("StepId"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("AllowanceDeductionID"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("Amount"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("WithEffectFrom"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("GovtG_L"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("Scale"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("CreatedBy"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("CreatedOn"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("LastModifyBy"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("LastModifiedOn"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("entrydate"))
      sqlQuery.AppendFormat(", {0}",db.BuildParameterName("OrgElementId"))
      sqlQuery.Append(")")
      sqlQuery.Append(" select scope_identity()")

      dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

      If s_designationwiseslab.DesignationID.HasValue Then
        _Object = s_designationwiseslab.DesignationID
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("DesignationID"), DbType.Int32, _Object)

      If s_designationwiseslab.StepId.HasValue Then
        _Object = s_designationwiseslab.StepId
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, _Object)

      If s_designationwiseslab.AllowanceDeductionID.HasValue Then
        _Object = s_designationwiseslab.AllowanceDeductionID
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, _Object)

      If s_designationwiseslab.Amount.HasValue Then
        _Object = s_designationwiseslab.Amount
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, _Object)

      If s_designationwiseslab.WithEffectFrom.HasValue AndAlso s_designationwiseslab.WithEffectFrom.Value <> DateTime.MinValue Then
        _Object = s_designationwiseslab.WithEffectFrom
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, _Object)

      If s_designationwiseslab.GovtG_L IsNot Nothing Then
        _Object = s_designationwiseslab.GovtG_L
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("GovtG_L"), DbType.String, _Object)

      If s_designationwiseslab.Scale IsNot Nothing Then
        _Object = s_designationwiseslab.Scale
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("Scale"), DbType.String, _Object)

      If s_designationwiseslab.CreatedBy.HasValue Then
        _Object = s_designationwiseslab.CreatedBy
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, _Object)

      If s_designationwiseslab.CreatedOn.HasValue AndAlso s_designationwiseslab.CreatedOn.Value <> DateTime.MinValue Then
        _Object = s_designationwiseslab.CreatedOn
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, _Object)

      If s_designationwiseslab.LastModifyBy.HasValue Then
        _Object = s_designationwiseslab.LastModifyBy
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, _Object)

      If s_designationwiseslab.LastModifiedOn.HasValue AndAlso s_designationwiseslab.LastModifiedOn.Value <> DateTime.MinValue Then
        _Object = s_designationwiseslab.LastModifiedOn
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, _Object)

      If s_designationwiseslab.entrydate.HasValue AndAlso s_designationwiseslab.entrydate.Value <> DateTime.MinValue Then
        _Object = s_designationwiseslab.entrydate
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("entrydate"), DbType.DateTime, _Object)

      If s_designationwiseslab.OrgElementId.HasValue Then
        _Object = s_designationwiseslab.OrgElementId
      Else
        _Object = DBNull.Value
      End If
      db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, _Object)


      Try
        If transaction Is Nothing Then
          DesignationWiseSlabId = CInt(db.ExecuteScalar(dbCommand))
        Else
          DesignationWiseSlabId = CInt(db.ExecuteScalar(dbCommand, transaction))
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
    End Sub
#End Region 

#Region "Update method "
    ''' <summary>
    ''' This method Updates a record  in the   s_DesignationWiseSlab    table. It returns number of rows updated.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    Public Shared Function Update(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab) As Int32
      Return Update(s_designationwiseslab, Nothing, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method Updates a record in the   s_DesignationWiseSlab    table. It returns number of rows updated.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    Public Shared Function Update(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal transaction As DbTransaction) As Int32
      Return Update(s_designationwiseslab, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method Updates a record in the   s_DesignationWiseSlab    table. It returns number of rows updated.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    ''' <param name="connectionStringName">Connection string name which indicates the to which database user wants to connect.</param>
    Public Shared Function Update(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
      Return Update(s_designationwiseslab, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' This method Updates a record in the   s_DesignationWiseSlab    table. It returns number of rows updated.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="criteria">It indicates the condition which specifies which records to be updated</param>
    Public Shared Function Update(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal criteria As String) As Int32
      Return Update(s_designationwiseslab, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method Updates a record in the   s_DesignationWiseSlab    table. It returns number of rows updated.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="criteria">It indicates the condition which specifies which records to be updated</param>
    ''' <param name="connectionStringName">Connection string name which indicates the to which database user wants to connect.</param>
    Public Shared Function Update(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal criteria As String, ByVal connectionStringName As String) As Int32
      Return Update(s_designationwiseslab, criteria, Nothing, connectionStringName)
    End Function
    ''' <summary>
    ''' This method Updates a record in the   s_DesignationWiseSlab    table. It returns number of rows updated.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="criteria">It indicates the condition which specifies which records to be updated</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    Public Shared Function Update(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
      Return Update(s_designationwiseslab, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method Updates a record in the   s_DesignationWiseSlab    table. It returns number of rows updated.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the</param>
    ''' <param name="criteria">It indicates the condition which specifies which records to be updated</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    ''' <param name="connectionStringName">Connection string name which indicates the to which database user wants to connect.</param>
    ''' <remarks>It contains sql statement for Microsoft Sql Server database.  </remarks>
    Public Shared Function Update(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dbCommand As DbCommand
      Dim sqlQuery As New StringBuilder
      If s_designationwiseslab.DesignationID IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("DesignationID = {0}", db.BuildParameterName("DesignationID"))
      End If
      If s_designationwiseslab.StepId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("StepId = {0}", db.BuildParameterName("StepId"))
      End If
      If s_designationwiseslab.AllowanceDeductionID IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("AllowanceDeductionID = {0}", db.BuildParameterName("AllowanceDeductionID"))
      End If
      If s_designationwiseslab.Amount IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("Amount = {0}", db.BuildParameterName("Amount"))
      End If
      If s_designationwiseslab.WithEffectFrom IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("WithEffectFrom = {0}", db.BuildParameterName("WithEffectFrom"))
      End If
      If s_designationwiseslab.GovtG_L IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("GovtG_L = {0}", db.BuildParameterName("GovtG_L"))
      End If
      If s_designationwiseslab.Scale IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("Scale = {0}", db.BuildParameterName("Scale"))
      End If
      If s_designationwiseslab.CreatedBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
      End If
      If s_designationwiseslab.CreatedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
      End If
      If s_designationwiseslab.LastModifyBy IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
      End If
      If s_designationwiseslab.LastModifiedOn IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
      End If
      If s_designationwiseslab.entrydate IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("entrydate = {0}", db.BuildParameterName("entrydate"))
      End If
      If s_designationwiseslab.OrgElementId IsNot Nothing Then
        If Not String.IsNullOrEmpty(sqlQuery.ToString()) Then
          sqlQuery.Append(", ")
        End If
        sqlQuery.AppendFormat("OrgElementId = {0}", db.BuildParameterName("OrgElementId"))
      End If

      If sqlQuery.Length = 0 Then
          Return 0
      End If

      If (String.IsNullOrEmpty(criteria)) Then
        sqlQuery.AppendFormat("  where  DesignationWiseSlabId = {0}", db.BuildParameterName("DesignationWiseSlabId"))
      Else
        sqlQuery.AppendFormat(" where {0}", criteria)
      End If
      sqlQuery.Insert(0, "update s_DesignationWiseSlab set ")

      dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

      If s_designationwiseslab.DesignationID IsNot Nothing Then
        If s_designationwiseslab.DesignationID.Value = Int32.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("DesignationID"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("DesignationID"), DbType.Int32, s_designationwiseslab.DesignationID)
        End If
      End If

      If s_designationwiseslab.StepId IsNot Nothing Then
        If s_designationwiseslab.StepId.Value = Int32.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("StepId"), DbType.Int32, s_designationwiseslab.StepId)
        End If
      End If

      If s_designationwiseslab.AllowanceDeductionID IsNot Nothing Then
        If s_designationwiseslab.AllowanceDeductionID.Value = Int32.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, s_designationwiseslab.AllowanceDeductionID)
        End If
      End If

      If s_designationwiseslab.Amount IsNot Nothing Then
        If s_designationwiseslab.Amount.Value = Decimal.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("Amount"), DbType.Decimal, s_designationwiseslab.Amount)
        End If
      End If

      If s_designationwiseslab.WithEffectFrom IsNot Nothing Then
        If s_designationwiseslab.WithEffectFrom.Value = Date.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, s_designationwiseslab.WithEffectFrom)
        End If
      End If

      If s_designationwiseslab.GovtG_L IsNot Nothing Then
        db.AddInParameter(dbCommand, db.BuildParameterName("GovtG_L"), DbType.String, s_designationwiseslab.GovtG_L)
      End If

      If s_designationwiseslab.Scale IsNot Nothing Then
        db.AddInParameter(dbCommand, db.BuildParameterName("Scale"), DbType.String, s_designationwiseslab.Scale)
      End If

      If s_designationwiseslab.CreatedBy IsNot Nothing Then
        If s_designationwiseslab.CreatedBy.Value = Int32.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, s_designationwiseslab.CreatedBy)
        End If
      End If

      If s_designationwiseslab.CreatedOn IsNot Nothing Then
        If s_designationwiseslab.CreatedOn.Value = Date.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_designationwiseslab.CreatedOn)
        End If
      End If

      If s_designationwiseslab.LastModifyBy IsNot Nothing Then
        If s_designationwiseslab.LastModifyBy.Value = Int32.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_designationwiseslab.LastModifyBy)
        End If
      End If

      If s_designationwiseslab.LastModifiedOn IsNot Nothing Then
        If s_designationwiseslab.LastModifiedOn.Value = Date.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_designationwiseslab.LastModifiedOn)
        End If
      End If

      If s_designationwiseslab.entrydate IsNot Nothing Then
        If s_designationwiseslab.entrydate.Value = Date.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("entrydate"), DbType.DateTime, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("entrydate"), DbType.DateTime, s_designationwiseslab.entrydate)
        End If
      End If

      If s_designationwiseslab.OrgElementId IsNot Nothing Then
        If s_designationwiseslab.OrgElementId.Value = Int32.MinValue Then
          db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, DBNull.Value)
        Else
          db.AddInParameter(dbCommand, db.BuildParameterName("OrgElementId"), DbType.Int32, s_designationwiseslab.OrgElementId)
        End If
      End If

      If String.IsNullOrEmpty(criteria) Then
        db.AddInParameter(dbCommand, db.BuildParameterName("DesignationWiseSlabId"), DbType.Int32, s_designationwiseslab.DesignationWiseSlabId)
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
        If transaction Is Nothing Then
          If dbCommand.Connection IsNot Nothing Then
            If dbCommand.Connection.State = ConnectionState.Open Then
              dbCommand.Connection.Close()
            End If
          End If
        End If
      End Try
    End Function

#End Region

#Region "Delete Method "
    ''' <summary>
    ''' This method deletes records from the   s_DesignationWiseSlab    table. It returns number of rows deleted.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the primary key of the record to be deleted. </param>
    Public Shared Function Delete(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab) As Int32
      Return Delete(s_designationwiseslab, Nothing, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes records from the   s_DesignationWiseSlab    table. It returns number of rows deleted.
    ''' </summary>
    ''' <param name="transaction">Transaction object which holds the ADO.NET transaction for the operation.</param>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the primary key of the record to be deleted. </param>
    Public Shared Function Delete(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal transaction As DbTransaction) As Int32
      Return Delete(s_designationwiseslab, Nothing, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes records from the   s_DesignationWiseSlab    table. It returns number of rows deleted.
    ''' </summary>
    ''' <param name="transaction">Transaction object which holds the ADO.NET transaction for the operation.</param>
    ''' <param name="connectionStringName">Connection string name which indicates the to which database user wants to connect.</param>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the primary key of the record to be deleted. </param>
    Public Shared Function Delete(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
      Return Delete(s_designationwiseslab, Nothing, transaction, connectionStringName)
    End Function
    ''' <summary>
    ''' This method deletes records from the   s_DesignationWiseSlab    table. It returns number of rows deleted.
    ''' </summary>
    ''' <param name="criteria">The criteria expression which indicates which records to be deleted.</param>
    Public Shared Function Delete(ByVal criteria As String) As Int32
      Return Delete(Nothing, criteria, Nothing, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes records from the   s_DesignationWiseSlab    table. It returns number of rows deleted.
    ''' </summary>
    ''' <param name="criteria">The criteria expression which indicates which records to be deleted.</param>
    ''' <param name="connectionStringName">Connection string name which indicates the to which database user wants to connect.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Int32
      Return Delete(Nothing, criteria, Nothing, connectionStringName)
    End Function
    ''' <summary>
    ''' This method deletes records from the   s_DesignationWiseSlab    table. It returns number of rows deleted.
    ''' </summary>
    ''' <param name="criteria">The criteria expression which indicates which records to be deleted.</param>
    ''' <param name="transaction">transaction object which holds the ADO.NET trnasaction for the operation.</param>
    Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Int32
      Return Delete(Nothing, criteria, transaction, String.Empty)
    End Function
    ''' <summary>
    ''' This method deletes records from the   s_DesignationWiseSlab    table. It returns number of rows deleted.
    ''' </summary>
    ''' <param name="s_designationwiseslab">Its a Model class property which holds the primary key of the record to be deleted. </param>
    ''' <param name="criteria">The criteria expression which indicates which records to be deleted.</param>
    ''' <param name="transaction">Transaction object which holds the ADO.NET transaction for the operation.</param>
    ''' <remarks>It contains sql statement for Microsoft Sql Server database.  </remarks>
    Public Shared Function Delete(ByVal s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Int32
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dbCommand As DbCommand
      Dim sqlQuery As New System.Text.StringBuilder
      sqlQuery.AppendFormat("delete from s_DesignationWiseSlab")
      If (String.IsNullOrEmpty(criteria)) Then
        sqlQuery.AppendFormat(" where DesignationWiseSlabId =  {0}", db.BuildParameterName("DesignationWiseSlabId"))
      Else
        sqlQuery.AppendFormat(" where {0}", criteria)
      End If
      dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
      If (String.IsNullOrEmpty(criteria)) Then
        db.AddInParameter(dbCommand, db.BuildParameterName("DesignationWiseSlabId"), DbType.Int32, s_designationwiseslab.DesignationWiseSlabId)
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
        If transaction Is Nothing Then
          If dbCommand.Connection IsNot Nothing Then
            If dbCommand.Connection.State = ConnectionState.Open Then
              dbCommand.Connection.Close()
            End If
          End If
        End If
      End Try
    End Function

#End Region

#Region "Retrieve methods"

    ''' <summary>
    ''' This method retrieves records from the table s_DesignationWiseSlab table according to specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria expression which indicates which records to be retrieved and returned in a List.</param>
    Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab)
      Dim Sqlquery As String = "select * from s_DesignationWiseSlab"
      If Not String.IsNullOrEmpty(criteria) Then
        Sqlquery += " where " & criteria
      End If
      Dim db As Database
      If String.IsNullOrEmpty(connectionStringName) Then
        db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
      Else
        db = DatabaseFactory.CreateDatabase(connectionStringName)
      End If
      Dim dbDataReader As DbDataReader = Nothing
      Try
        dbDataReader = CType(db.ExecuteReader(CommandType.Text, Sqlquery), DbDataReader)
        Return BuildList(dbDataReader)
      Catch ex As Exception
        Throw ex
      Finally
        If dbDataReader IsNot Nothing Then
          If Not dbDataReader.IsClosed Then
            dbDataReader.Close()
          End If
        End If
      End Try
    End Function

    ''' <summary>
    ''' This method retrieves all records from the table s_DesignationWiseSlab.
    ''' </summary>
    Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab)
      Return Retrieve(String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' This method retrieves records from the table s_DesignationWiseSlab table according to specified criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria expression which indicates which records to be retrieved and returned in a List.</param>
    Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab)
      Return Retrieve(criteria, String.Empty)
    End Function

    ''' <summary>
    ''' This method retrieves records from the table s_DesignationWiseSlab table according to specified combined primary key.
    ''' </summary>
    ''' <param name="DesignationWiseSlabId">PrimaryKey type: System.Int32 , DBType: Int32 .It Specifies which record to be retrieved.</param>
    ''' <returns>It returns a single record of Model class.</returns>
    ''' <param name="connectionStringName"> Connection string name which indicates the to which database user wants to connect.</param>
    Public Shared Function RetrieveByKey(ByVal designationwiseslabid As Int32, ByVal connectionStringName As String) As Pelravia.Bank.Model.s_DesignationWiseSlab
      Dim designationwiseslabList As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab) = Retrieve(String.Format("DesignationWiseSlabId = {0}", designationwiseslabid), connectionStringName)
      If (designationwiseslabList.Count = 0) Then
        Return Nothing
      End If
      Return designationwiseslabList(0)
    End Function

    ''' <summary>
    ''' This method retrieves records from the table s_DesignationWiseSlab table according to specified combined primary key.
    ''' </summary>
    ''' <param name="DesignationWiseSlabId">PrimaryKey type: System.Int32 , DBType: Int32 .It Specifies which record to be retrieved.</param>
    ''' <returns>It returns a single record of Model class.</returns>
    Public Shared Function RetrieveByKey(ByVal designationwiseslabid As Int32) As Pelravia.Bank.Model.s_DesignationWiseSlab
      Return RetrieveByKey(designationwiseslabid, String.Empty)
    End Function
#End Region

    Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab)
      Dim s_designationwiseslabList As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab) = New List(Of Pelravia.Bank.Model.s_DesignationWiseSlab)
      Dim s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab
      While dataReader.Read()
        s_designationwiseslab = New Pelravia.Bank.Model.s_DesignationWiseSlab

        If Not IsDBNull(dataReader("DesignationWiseSlabId")) Then
          s_designationwiseslab.DesignationWiseSlabId = CType(dataReader("DesignationWiseSlabId"), Int32)
        End If

        If Not IsDBNull(dataReader("DesignationID")) Then
          s_designationwiseslab.DesignationID = CType(dataReader("DesignationID"), Int32)
        End If

        If Not IsDBNull(dataReader("StepId")) Then
          s_designationwiseslab.StepId = CType(dataReader("StepId"), Int32)
        End If

        If Not IsDBNull(dataReader("AllowanceDeductionID")) Then
          s_designationwiseslab.AllowanceDeductionID = CType(dataReader("AllowanceDeductionID"), Int32)
        End If

        If Not IsDBNull(dataReader("Amount")) Then
          s_designationwiseslab.Amount = CType(dataReader("Amount"), Decimal)
        End If

        If Not IsDBNull(dataReader("WithEffectFrom")) Then
          s_designationwiseslab.WithEffectFrom = CType(dataReader("WithEffectFrom"), Date)
        End If

        If Not IsDBNull(dataReader("GovtG_L")) Then
          s_designationwiseslab.GovtG_L = CType(dataReader("GovtG_L"), String)
        End If

        If Not IsDBNull(dataReader("Scale")) Then
          s_designationwiseslab.Scale = CType(dataReader("Scale"), String)
        End If

        If Not IsDBNull(dataReader("CreatedBy")) Then
          s_designationwiseslab.CreatedBy = CType(dataReader("CreatedBy"), Int32)
        End If

        If Not IsDBNull(dataReader("CreatedOn")) Then
          s_designationwiseslab.CreatedOn = CType(dataReader("CreatedOn"), Date)
        End If

        If Not IsDBNull(dataReader("LastModifyBy")) Then
          s_designationwiseslab.LastModifyBy = CType(dataReader("LastModifyBy"), Int32)
        End If

        If Not IsDBNull(dataReader("LastModifiedOn")) Then
          s_designationwiseslab.LastModifiedOn = CType(dataReader("LastModifiedOn"), Date)
        End If

        If Not IsDBNull(dataReader("entrydate")) Then
          s_designationwiseslab.entrydate = CType(dataReader("entrydate"), Date)
        End If

        If Not IsDBNull(dataReader("OrgElementId")) Then
          s_designationwiseslab.OrgElementId = CType(dataReader("OrgElementId"), Int32)
        End If

        s_designationwiseslabList.Add(s_designationwiseslab)
      End While
      Return s_designationwiseslabList
    End Function

    Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab)
      If dt.Rows.Count = 0 Then Return Nothing
      Dim s_designationwiseslabList As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab) = New List(Of Pelravia.Bank.Model.s_DesignationWiseSlab)
      Dim s_designationwiseslab As New Pelravia.Bank.Model.s_DesignationWiseSlab
      Dim properties As PropertyInfo() = s_designationwiseslab.[GetType]().GetProperties()
      Dim dr As DataRow
      For rowIndex As Integer = 0 To dt.Rows.Count - 1
        dr = dt.Rows(rowIndex)
        s_designationwiseslab = New Pelravia.Bank.Model.s_DesignationWiseSlab
        For Each [property] As PropertyInfo In properties
          If dr([property].Name) Is DBNull.Value Then
            [property].SetValue(s_designationwiseslab, Nothing, Nothing)
          Else
            [property].SetValue(s_designationwiseslab, dr([property].Name), Nothing)
          End If

        Next

        s_designationwiseslabList.Add(s_designationwiseslab)
      Next
      s_designationwiseslab = Nothing
      properties = Nothing
      Return s_designationwiseslabList
    End Function

    Public Shared Function ToDataTable(ByVal s_designationwiseslabList As List(Of Pelravia.Bank.Model.s_DesignationWiseSlab)) As DataTable
      If s_designationwiseslabList.Count = 0 Then Return Nothing
      Dim properties As PropertyInfo() = s_designationwiseslabList(0).GetType().GetProperties()
      Dim dt As New DataTable()
      For i As Integer = 0 To properties.Length - 1
        Dim [property] As PropertyInfo = properties(i)
        If [property].PropertyType.IsGenericType Then
          dt.Columns.Add(New DataColumn([property].Name, Type.GetType([property].PropertyType.ToString().Substring([property].PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
        Else
          dt.Columns.Add(New DataColumn([property].Name, [property].PropertyType))
        End If
      Next
      Dim dr As DataRow
      Dim s_designationwiseslab As Pelravia.Bank.Model.s_DesignationWiseSlab

      For rowIndex As Integer = 0 To s_designationwiseslabList.Count - 1
        s_designationwiseslab = s_designationwiseslabList(rowIndex)
        dr = dt.NewRow()
        For Each [property] As PropertyInfo In properties
          If [property].GetValue(s_designationwiseslab, Nothing) Is Nothing Then
            dr([property].Name) = DBNull.Value
          Else
            dr([property].Name) = [property].GetValue(s_designationwiseslab, Nothing)
          End If
        Next
        dt.Rows.Add(dr)
      Next
      dr = Nothing
      properties = Nothing
      Return dt
    End Function

  End Class
End Namespace
