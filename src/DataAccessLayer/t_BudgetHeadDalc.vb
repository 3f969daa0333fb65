#Region "Using directives"
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data
#End Region

Namespace DataAccessLayer
	''' <summary>
	''' The data access class for the <see cref="t_BudgetHead"/> object.
	''' </summary>	
	
	Public Class t_BudgetHeadDalc	
		
        ''' <summary>
        ''' Inserts a t_budgethead object instance into the database. 
        ''' </summary>
        ''' <remarks>Notes for Insert 
        ''' <p>
        ''' Below mentioned auto generated fields will not be inserted, instead the fields will be retrieved from database and they are:
        ''' <list type="bullet">
        ''' 
        ''' <item>budgetHeadId</item>
        '''	
        ''' </list>
        ''' </p>
        ''' </remarks>
        ''' <param name="t_budgethead">The t_budgethead object instance to be inserted in database.</param>
        Public Shared Sub Insert(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead)
            Dim budgetHeadId As Integer = 0
            Insert(t_budgethead, Nothing, String.Empty, budgetHeadId)
        End Sub
        ''' <summary>
        ''' Inserts a t_budgethead object instance into the database. 
        ''' </summary>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <param name="t_budgethead">The t_budgethead object instance to be inserted in database.</param>
        ''' <remarks>Notes for Insert 
        ''' <p>
        ''' Below mentioned auto generated fields will not be inserted, instead the fields will be retrieved from database and they are:
        ''' <list type="bullet">
        ''' 
        ''' <item>budgetHeadId</item>
        '''	
        ''' </list>
        ''' </p>
        ''' <seealso cref="System.Data.IDbCommand.CommandText"/>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal connectionStringName As String)
            Dim budgetHeadId As Integer = 0
            Insert(t_budgethead, Nothing, connectionStringName, budgetHeadId)
        End Sub
        ''' <summary>
        ''' Inserts a t_budgethead object instance into the database. 
        ''' </summary>
        ''' <param name="budgetHeadId">OUT parameters</param>
        ''' <param name="t_budgethead">The t_budgethead object instance to be inserted in database.</param>
        ''' <remarks>Notes for Insert 
        ''' <p>
        ''' Below mentioned auto generated fields will not be inserted, instead the fields will be retrieved from database and they are:
        ''' <list type="bullet">
        ''' 
        ''' <item>budgetHeadId</item>
        '''	
        ''' </list>
        ''' </p>
        ''' <seealso cref="System.Data.IDbCommand.CommandText"/>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByRef budgetHeadId As Integer)
            Insert(t_budgethead, Nothing, String.Empty, budgetHeadId)
        End Sub
        ''' <summary>
        ''' Inserts a t_budgethead object instance into the database. 
        ''' </summary>
        ''' <param name="budgetHeadId">OUT parameter</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <param name="t_budgethead">The t_budgethead object instance to be inserted in database.</param>
        ''' <remarks>Notes for Insert 
        ''' <p>
        ''' Below mentioned auto generated fields will not be inserted, instead the fields will be retrieved from database and they are:
        ''' <list type="bullet">
        ''' 
        ''' <item>budgetHeadId</item>
        '''	
        ''' </list>
        ''' </p>
        ''' <seealso cref="System.Data.IDbCommand.CommandText"/>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal connectionStringName As String, ByRef budgetHeadId As Integer)
            Insert(t_budgethead, Nothing, connectionStringName, budgetHeadId)
        End Sub
        ''' <summary>
        ''' Inserts a t_budgethead object instance into the database. 
        ''' </summary>
        ''' <param name="transaction">The transaction.</param>
        ''' <param name="t_budgethead">The t_budgethead object instance to be inserted in database.</param>
        ''' <remarks>Notes for Insert 
        ''' <p>
        ''' Below mentioned auto generated fields will not be inserted, instead the fields will be retrieved from database and they are:
        ''' <list type="bullet">
        ''' 
        ''' <item>budgetHeadId</item>
        '''	
        ''' </list>
        ''' </p>
        ''' <seealso cref="System.Data.IDbCommand.CommandText"/>
        ''' <seealso cref="System.Data.IDbTransaction"/>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal transaction As DbTransaction, ByRef budgetHeadId As Integer)
            Insert(t_budgethead, transaction, String.Empty, budgetHeadId)
        End Sub
        ''' <summary>
        ''' Inserts a t_budgethead object instance into database.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object instance to be inserted in database.</param>
        ''' <param name="transaction">The transaction.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <remarks>Notes for Insert 
        ''' <p>
        ''' Below mentioned auto generated fields will not be inserted, instead the fields will be retrieved from database and they are:
        ''' <list type="bullet">
        ''' 
        ''' <item>budgetHeadId</item>
        '''	
        ''' </list>
        ''' </p>
        ''' <seealso cref="System.Data.IDbCommand.CommandText"/>
        ''' <seealso cref="System.Data.IDbTransaction"/>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim budgetHeadId As Integer = 0
            Insert(t_budgethead, transaction, connectionStringName, budgetHeadId)
        End Sub
        ''' <summary>
        ''' Inserts a t_budgethead object instance into database.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object instance to be inserted in database.</param>
        ''' <param name="transaction">The transaction.</param>
        ''' <remarks>Notes for Insert 
        ''' <p>
        ''' Below mentioned auto generated fields will not be inserted, instead the fields will be retrieved from database and they are:
        ''' <list type="bullet">
        ''' 
        ''' <item>budgetHeadId</item>
        '''	
        ''' </list>
        ''' </p>
        ''' <seealso cref="System.Data.IDbCommand.CommandText"/>
        ''' <seealso cref="System.Data.IDbTransaction"/>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal transaction As DbTransaction)
            Dim budgetHeadId As Integer = 0
            Insert(t_budgethead, transaction, String.Empty, budgetHeadId)
        End Sub
        ''' <summary>
        ''' Inserts a t_budgethead object instance into database.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object instance to be inserted in database.</param>
        ''' <param name="transaction">The transaction.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <param name="budgetHeadId">OUT parameter</param>
        ''' <remarks>Notes for Insert 
        ''' <p>
        ''' Below mentioned auto generated fields will not be inserted, instead the fields will be retrieved from database and they are:
        ''' <list type="bullet">
        ''' 
        ''' <item>budgetHeadId</item>
        '''	
        ''' </list>
        ''' </p>
        ''' <seealso cref="System.Data.IDbCommand.CommandText"/>
        ''' <seealso cref="System.Data.IDbTransaction"/>
        ''' </remarks>
        Public Shared Sub Insert(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String, ByRef budgetHeadId As Integer)
            Dim db As Database
            ' Create the database object, through the database factory. 
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim objvalue As Object
            Dim builder As StringBuilder = New StringBuilder

            builder.Append("insert into t_BudgetHead(")
            builder.Append("[HeadName], [IsActive], [CreatedBy], [CreatedOn], [LastModifiedBy], [LastModifiedOn]")
            builder.Append(") values( ")
            'Set  HeadName parameter
            builder.AppendFormat("{0}", db.BuildParameterName("HeadName"))
            'Set  IsActive parameter
            builder.AppendFormat(",{0}", db.BuildParameterName("IsActive"))
            'Set  CreatedBy parameter
            builder.AppendFormat(",{0}", db.BuildParameterName("CreatedBy"))
            'Set  CreatedOn parameter
            builder.AppendFormat(",{0}", db.BuildParameterName("CreatedOn"))
            'Set  LastModifiedBy parameter
            builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedBy"))
            'Set  LastModifiedOn parameter
            builder.AppendFormat(",{0}", db.BuildParameterName("LastModifiedOn"))
            builder.Append(")")
            ' SQL Server 2005 Express Edition
            builder.Append(" select scope_identity()")
            dbCommand = db.GetSqlStringCommand(builder.ToString())
            If (Not (t_budgethead.HeadName Is Nothing)) Then
                objvalue = t_budgethead.HeadName
            Else
                objvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("HeadName"), DbType.String, objvalue)
            If t_budgethead.IsActive.HasValue Then
                objvalue = t_budgethead.IsActive
            Else
                objvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, objvalue)
            If t_budgethead.CreatedBy.HasValue Then
                objvalue = t_budgethead.CreatedBy
            Else
                objvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, objvalue)
            If t_budgethead.CreatedOn.HasValue AndAlso t_budgethead.CreatedOn.Value <> DateTime.MinValue Then
                objvalue = t_budgethead.CreatedOn
            Else
                objvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, objvalue)
            If t_budgethead.LastModifiedBy.HasValue Then
                objvalue = t_budgethead.LastModifiedBy
            Else
                objvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, objvalue)
            If t_budgethead.LastModifiedOn.HasValue AndAlso t_budgethead.LastModifiedOn.Value <> DateTime.MinValue Then
                objvalue = t_budgethead.LastModifiedOn
            Else
                objvalue = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, objvalue)
            Try
                If (transaction Is Nothing) Then
                    budgetHeadId = CInt(db.ExecuteScalar(dbCommand))
                Else
                    budgetHeadId = CInt(db.ExecuteScalar(dbCommand, transaction))
                End If
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub
		
        ''' <summary>
        ''' Updates a record in the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Update(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Update(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead) As Integer
            Return Update(t_budgethead, Nothing, Nothing, String.Empty)
        End Function
		
        ''' <summary>
        ''' Updates a record in the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="transaction">Holds a reference of a transaction object instance.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Update(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Update(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal transaction As DbTransaction) As Integer
            Return Update(t_budgethead, Nothing, transaction, String.Empty)
        End Function
		
        ''' <summary>
        ''' Updates a record in the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Update(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Update(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Update(t_budgethead, Nothing, transaction, connectionStringName)
        End Function
		
        ''' <summary>
        ''' Updates a record in the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="criteria">The criteria to update the records.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Update(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Update(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal criteria As String) As Integer
            Return Update(t_budgethead, criteria, Nothing, String.Empty)
        End Function
		
        ''' <summary>
        ''' Updates a record in the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="criteria">The criteria to update the records.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Update(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Update(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Update(t_budgethead, criteria, Nothing, connectionStringName)
        End Function
		
        ''' <summary>
        ''' Updates a record in the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="criteria">The criteria to update the records.</param>
        ''' <param name="transaction">Holds a reference of a transaction object instance.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Update(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Update(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Update(t_budgethead, criteria, transaction, String.Empty)
        End Function
		
        ''' <summary>
        ''' Updates a record in the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="criteria">The criteria to update the records.</param>
        ''' <param name="transaction">Holds a reference of a transaction object instance.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Update(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Update(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            ' Create the database object, through the database factory. 
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim builder As StringBuilder = New StringBuilder
            If (Not (t_budgethead.HeadName) Is Nothing) Then
                If (Not String.IsNullOrEmpty(builder.ToString())) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("HeadName = {0}", db.BuildParameterName("HeadName"))
            End If
			
            If t_budgethead.IsActive.HasValue Then
                If (Not String.IsNullOrEmpty(builder.ToString())) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("IsActive = {0}", db.BuildParameterName("IsActive"))
            End If
			
            If t_budgethead.CreatedBy.HasValue Then
                If (Not String.IsNullOrEmpty(builder.ToString())) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
            End If
			
            If t_budgethead.CreatedOn.HasValue Then
                If (Not String.IsNullOrEmpty(builder.ToString())) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
            End If
			
            If t_budgethead.LastModifiedBy.HasValue Then
                If (Not String.IsNullOrEmpty(builder.ToString())) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("LastModifiedBy = {0}", db.BuildParameterName("LastModifiedBy"))
            End If
			
            If t_budgethead.LastModifiedOn.HasValue Then
                If (Not String.IsNullOrEmpty(builder.ToString())) Then
                    builder.Append(", ")
                End If
                builder.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
            End If
            If builder.Length = 0 Then
                Return 0
            End If
            If String.IsNullOrEmpty(criteria) Then
                builder.AppendFormat("  where  budgetHeadId = {0}", db.BuildParameterName("budgetHeadId"))
            Else
                builder.AppendFormat(" where {0}", criteria)
            End If
            builder.Insert(0, "update t_BudgetHead set ")
			
            dbCommand = db.GetSqlStringCommand(builder.ToString())
			
            If (Not t_budgethead.HeadName Is Nothing) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("HeadName"), DbType.String, t_budgethead.HeadName)
            End If
			
            If t_budgethead.IsActive.HasValue Then
                db.AddInParameter(dbCommand, db.BuildParameterName("IsActive"), DbType.Boolean, t_budgethead.IsActive)
            End If
			
            If t_budgethead.CreatedBy.HasValue Then
                If t_budgethead.CreatedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, t_budgethead.CreatedBy)
                End If
            End If
			
            If t_budgethead.CreatedOn.HasValue Then
                If t_budgethead.CreatedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, t_budgethead.CreatedOn)
                End If
            End If
			
            If t_budgethead.LastModifiedBy.HasValue Then
                If t_budgethead.LastModifiedBy.Value = Int32.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedBy"), DbType.Int32, t_budgethead.LastModifiedBy)
                End If
            End If
			
            If t_budgethead.LastModifiedOn.HasValue Then
                If t_budgethead.LastModifiedOn.Value = DateTime.MinValue Then
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
                Else
                    db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, t_budgethead.LastModifiedOn)
                End If
            End If
			
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("budgetHeadId"), DbType.Int32, t_budgethead.budgetHeadId)
            End If
			
            Try
                Dim returnValue As Integer
                If (transaction Is Nothing) Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                Return returnValue
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function
		
        ''' <summary>
        ''' Deletes a record from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Delete(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Delete(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead) As Integer
            Return Delete(t_budgethead, Nothing, Nothing, String.Empty)
        End Function
		
        ''' <summary>
        ''' Deletes a record from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="transaction">Holds a reference of a transaction object instance.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Delete(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Delete(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal transaction As DbTransaction) As Integer
            Return Delete(t_budgethead, Nothing, transaction, String.Empty)
        End Function
		
        ''' <summary>
        ''' Deletes a record from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="transaction">Holds a reference of a transaction object instance.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Delete(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Delete(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Return Delete(t_budgethead, Nothing, transaction, connectionStringName)
        End Function
		
        ''' <summary>
        ''' Deletes a record(s) from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="criteria">The criteria to delete the records.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Delete(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Delete(ByVal criteria As String) As Integer
            Return Delete(Nothing, criteria, Nothing, String.Empty)
        End Function
		
        ''' <summary>
        ''' Deletes a record(s) from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="criteria">The criteria to delete the records.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Delete(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Delete(ByVal criteria As String, ByVal connectionStringName As String) As Integer
            Return Delete(Nothing, criteria, Nothing, connectionStringName)
        End Function
		
        ''' <summary>
        ''' Deletes a record(s) from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="criteria">The criteria to delete the records.</param>
        ''' <param name="transaction">Holds a reference of a transaction object instance.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        ''' <remarks></remarks>
        ''' <seealso cref="Delete(t_BudgetHead, string, DbTransaction, string)" />
        Public Shared Function Delete(ByVal criteria As String, ByVal transaction As DbTransaction) As Integer
            Return Delete(Nothing, criteria, transaction, String.Empty)
        End Function
		
        ''' <summary>
        ''' Deletes a record(s) from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="t_budgethead">The t_budgethead object to be updated.</param>
        ''' <param name="criteria">The criteria to delete the records.</param>
        ''' <param name="transaction">Holds a reference of a transaction object instance.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <returns>An integer indicating success or failure.</returns>
        Public Shared Function Delete(ByVal t_budgethead As Pelravia.Bank.Model.t_BudgetHead, ByVal criteria As String, ByVal transaction As DbTransaction, ByVal connectionStringName As String) As Integer
            Dim db As Database
            ' Create the database object, through the database factory. 
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim dbCommand As DbCommand
            Dim builder As StringBuilder = New StringBuilder
			
            builder.AppendFormat("delete from t_BudgetHead")
            If String.IsNullOrEmpty(criteria) Then
                builder.AppendFormat(" where budgetHeadId =  {0}", db.BuildParameterName("budgetHeadId"))
            Else
                builder.AppendFormat(" where {0}", criteria)
            End If
			
            dbCommand = db.GetSqlStringCommand(builder.ToString())
            If String.IsNullOrEmpty(criteria) Then
                db.AddInParameter(dbCommand, db.BuildParameterName("budgetHeadId"), DbType.Int32, t_budgethead.budgetHeadId)
            End If
			
            Try
                Dim returnValue As Integer
                If (transaction Is Nothing) Then
                    returnValue = db.ExecuteNonQuery(dbCommand)
                Else
                    returnValue = db.ExecuteNonQuery(dbCommand, transaction)
                End If
                Return returnValue
            Catch ex As Exception
                Throw ex
            Finally
                If transaction Is Nothing AndAlso dbCommand.Connection IsNot Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Function
		
        ''' <summary>
        '''This method retrieves a record(s) from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="criteria">The criteria to select the records.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <returns>A collection of t_BudgetHead objects (List&lt;t_BudgetHead&gt;).</returns>
        ''' <remarks>
        ''' <seealso cref="Retrieve(string, string)" />
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of Pelravia.Bank.Model.t_BudgetHead)
            Dim sql As String = "select * from t_BudgetHead"
            If Not String.IsNullOrEmpty(criteria) Then
                sql = sql + (" where " + criteria)
            End If
            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(Pelravia.Practices.EnterpriseLibrary.Data.ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If
            Dim reader As IDataReader = Nothing
            Try
                reader = db.ExecuteReader(CommandType.Text, sql)
                Return BuildList(reader)
            Catch ex As Exception
                Throw ex
            Finally
                If (Not (reader) Is Nothing AndAlso reader.IsClosed = False) Then
                    reader.Close()
                End If
            End Try
        End Function
		
        ''' <summary>
        '''This method retrieves a record(s) from the t_BudgetHead table.
        ''' </summary>
        ''' <returns>A collection of t_BudgetHead objects (List&lt;t_BudgetHead&gt;).</returns>
        ''' <remarks>
        ''' <seealso cref="Retrieve(criteria, connectionStringName)" />
        ''' </remarks>
        Public Shared Function Retrieve() As List(Of Pelravia.Bank.Model.t_BudgetHead)
            Return Retrieve(String.Empty, String.Empty)
        End Function
		
        ''' <summary>
        '''This method retrieves a record(s) from the t_BudgetHead table.
        ''' </summary>
        ''' <param name="criteria">The criteria to select the records.</param>
        ''' <returns>A collection of t_BudgetHead objects (List&lt;t_BudgetHead&gt;).</returns>
        ''' <remarks>
        ''' <seealso cref="Retrieve(criteria, connectionStringName)" />
        ''' </remarks>
        Public Shared Function Retrieve(ByVal criteria As String) As List(Of Pelravia.Bank.Model.t_BudgetHead)
            Return Retrieve(criteria, String.Empty)
        End Function
		
        ''' <summary>
        ''' Retrieves a record from the t_BudgetHead table by a composite primary key.
        ''' </summary>
        ''' <param name="budgetheadid">The budgetHeadId key field.</param>
        ''' <param name="connectionStringName">The connectionstring to connect to one of the databases at run time.</param>
        ''' <returns>A t_BudgetHead object.</returns>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal budgetheadid As Integer, ByVal connectionStringName As String) As Pelravia.Bank.Model.t_BudgetHead
            Dim key As String = String.Format("budgetHeadId = {0}", budgetheadid, connectionStringName)
            Dim objs As List(Of Pelravia.Bank.Model.t_BudgetHead) = Retrieve(key, connectionStringName)
            If (objs.Count = 0) Then
                Return Nothing
            Else
                Return CType(objs(0), Pelravia.Bank.Model.t_BudgetHead)
            End If
        End Function
		
        ''' <summary>
        ''' Retrieves a record from the t_BudgetHead table by a composite primary key.
        ''' </summary>
        ''' <param name="budgetheadid">The budgetHeadId key field.</param>
        ''' <returns>A t_BudgetHead object.</returns>
        ''' <remarks></remarks>
        Public Shared Function RetrieveByKey(ByVal budgetheadid As Integer) As Pelravia.Bank.Model.t_BudgetHead
            Return RetrieveByKey(budgetheadid, String.Empty)
        End Function
		
        Private Shared Function BuildList(ByVal dataReader As IDataReader) As List(Of Pelravia.Bank.Model.t_BudgetHead)
            Dim outList As List(Of Pelravia.Bank.Model.t_BudgetHead) = New List(Of Pelravia.Bank.Model.t_BudgetHead)()
            While (dataReader.Read())
				
                Dim newt_budgethead As Pelravia.Bank.Model.t_BudgetHead = New Pelravia.Bank.Model.t_BudgetHead()
                If Not IsDBNull(dataReader("budgetHeadId")) Then
                    newt_budgethead.budgetHeadId = CType(dataReader("budgetHeadId"), Integer)
                End If
                If Not IsDBNull(dataReader("HeadName")) Then
                    newt_budgethead.HeadName = CType(dataReader("HeadName"), String)
                End If
                If Not IsDBNull(dataReader("IsActive")) Then
                    newt_budgethead.IsActive = CType(dataReader("IsActive"), Boolean)
                End If
                If Not IsDBNull(dataReader("CreatedBy")) Then
                    newt_budgethead.CreatedBy = CType(dataReader("CreatedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("CreatedOn")) Then
                    newt_budgethead.CreatedOn = CType(dataReader("CreatedOn"), DateTime)
                End If
                If Not IsDBNull(dataReader("LastModifiedBy")) Then
                    newt_budgethead.LastModifiedBy = CType(dataReader("LastModifiedBy"), Integer)
                End If
                If Not IsDBNull(dataReader("LastModifiedOn")) Then
                    newt_budgethead.LastModifiedOn = CType(dataReader("LastModifiedOn"), DateTime)
                End If
				
                outList.Add(newt_budgethead)
				
            End While
            Return outList
        End Function
		
        ''' <summary>
        ''' Converts A DataTable To List of Objects
        ''' </summary>
        ''' <returns>List(Of T)</returns>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of Pelravia.Bank.Model.t_BudgetHead)
            If dt.Rows.Count = 0 Then
                Return (Nothing)
            Else
                Dim newt_budgethead As Pelravia.Bank.Model.t_BudgetHead

                Dim returnList As List(Of Pelravia.Bank.Model.t_BudgetHead) = New List(Of Pelravia.Bank.Model.t_BudgetHead)()

                newt_budgethead = New Pelravia.Bank.Model.t_BudgetHead()

                Dim propList As PropertyInfo() = (newt_budgethead).GetType().GetProperties()

                For iRow As Integer = 0 To dt.Rows.Count - 1
                    Dim dr As DataRow = dt.Rows(iRow)
                    newt_budgethead = New Pelravia.Bank.Model.t_BudgetHead()
                    For Each p As PropertyInfo In propList
                        If dr(p.Name) Is DBNull.Value Then
                            p.SetValue(newt_budgethead, Nothing, Nothing)
                        Else
                            p.SetValue(newt_budgethead, dr(p.Name), Nothing)
                        End If
                    Next
                    returnList.Add(newt_budgethead)
                Next
                newt_budgethead = Nothing
                propList = Nothing
                Return returnList
            End If
        End Function
		
        ''' <summary>
        ''' Converts A List Of Objects To DataTable
        ''' </summary>
        ''' <returns>DataTable</returns>
        Public Shared Function ToDataTable(ByVal t_budgetheadList As List(Of Pelravia.Bank.Model.t_BudgetHead)) As DataTable
            If t_budgetheadList.Count = 0 Then
                Return Nothing
            Else
                Dim newDR As DataRow
                Dim propList As PropertyInfo() = (t_budgetheadList.Item(0)).GetType().GetProperties()
                Dim newt_budgethead As Pelravia.Bank.Model.t_BudgetHead
                Dim returnDT As DataTable = New DataTable()
                Dim prop As PropertyInfo
                For Each prop In propList
                    If prop.PropertyType.IsGenericType Then
                        returnDT.Columns.Add(New DataColumn(prop.Name, Type.GetType(prop.PropertyType.ToString().Substring(prop.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))
                    Else
                        returnDT.Columns.Add(New DataColumn(prop.Name, prop.PropertyType))
                    End If
                Next
                For Each newt_budgethead In t_budgetheadList
                    newDR = returnDT.NewRow()
                    For Each p As PropertyInfo In propList
                        If p.GetValue(newt_budgethead, Nothing) Is Nothing Then
                            newDR(p.Name) = DBNull.Value
                        Else
                            newDR(p.Name) = p.GetValue(newt_budgethead, Nothing)
                        End If
                    Next
                    returnDT.Rows.Add(newDR)
                Next
                newDR = Nothing
                propList = Nothing
                Return returnDT
            End If
        End Function
				
	End Class
		
End Namespace
