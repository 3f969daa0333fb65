#Region "Namespace Reference"

Imports System
Imports System.Collections.Generic
Imports System.Text
Imports System.Data
Imports System.Data.Common
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data

#End Region


Namespace DataAccessLayer
    #Region "s_AllowanceCalculationDalc Class"

    ''' <summary>
    ''' This class implements Data Access Component for table may be used for description of Allowance/ Deduction Calculations.
    ''' </summary>
	Public Class s_AllowanceCalculationDalc

        #Region "Insert Overloads Method"

        ''' <summary>
        ''' This method inserts a record into the s_AllowanceCalculation table using transaction.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be inserted.</param>
        ''' <remarks></remarks>
        public shared sub Insert(byval s_allowancecalculation as s_AllowanceCalculation)
            dim rowsAffected as integer = 0
			Insert(s_allowancecalculation, nothing, string.Empty, rowsAffected)
        end sub

        ''' <summary>
        ''' This method inserts a record into the s_AllowanceCalculation table using transaction and connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be inserted.</param>
        ''' <param name="connectionStringName">Connection string name which is used to insert record.</param>
        ''' <remarks></remarks>
        public shared sub Insert(byval s_allowancecalculation as s_AllowanceCalculation, byval connectionStringName as string)
            dim rowsAffected as integer = 0
			Insert(s_allowancecalculation, nothing, connectionStringName, rowsAffected)
        end sub

        ''' <summary>
        ''' This method inserts a record into the s_AllowanceCalculation table using transaction.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be inserted.</param>
        ''' <remarks></remarks>
		public shared sub Insert(byval s_allowancecalculation as s_AllowanceCalculation, byref AllowanceCalculationid as Integer)
			Insert(s_allowancecalculation, nothing, string.Empty, AllowanceCalculationid)
		end sub

        ''' <summary>
        ''' This method inserts a record into the s_AllowanceCalculation table using transaction and connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be inserted.</param>
        ''' <param name="connectionStringName">Connection string name which is used to insert record.</param>
        ''' <remarks></remarks>
		public shared sub Insert(byval s_allowancecalculation as s_AllowanceCalculation, byval connectionStringName as string, byref AllowanceCalculationid as Integer)
			Insert(s_allowancecalculation, nothing, connectionStringName, AllowanceCalculationid)
		end sub

        ''' <summary>
        ''' This method inserts a record into the s_AllowanceCalculation table using transaction and connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be inserted.</param>
        ''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to insert record into the s_AllowanceCalculation table.</param>
        ''' <remarks></remarks>
		public shared sub Insert(byval s_allowancecalculation as s_AllowanceCalculation, byval transaction as DbTransaction, byref AllowanceCalculationid as Integer)
			Insert(s_allowancecalculation, transaction, string.Empty, AllowanceCalculationid)
		end sub

        ''' <summary>
        ''' This method inserts a record into the s_AllowanceCalculation table using connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be inserted.</param>
        ''' <param name="connectionStringName">Connection string name which is used to insert record.</param>
        ''' <remarks></remarks>
        public shared sub Insert(byval s_allowancecalculation as s_AllowanceCalculation, byval transaction as DbTransaction, byval connectionStringName as string)
            dim rowsAffected as integer = 0
			Insert(s_allowancecalculation, transaction, connectionStringName, rowsAffected)
        end sub

        ''' <summary>
        ''' This method inserts a record into the s_AllowanceCalculation table using transaction.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be inserted.</param>
        ''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to insert record into the s_AllowanceCalculation table.</param>
        ''' <remarks></remarks>
		public shared sub Insert(byval s_allowancecalculation as s_AllowanceCalculation, byval transaction as DbTransaction)
			dim rowsAffected as integer = 0
			Insert(s_allowancecalculation, transaction, string.Empty, rowsAffected)
		end sub

		''' <summary>
		''' This method inserts a record into the s_AllowanceCalculation table using transaction and connectionstring name.
		''' </summary>
		''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be inserted.</param>
		''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to insert record into the s_AllowanceCalculation table.</param>
		''' <param name="connectionStringName">Connection string name which is used to insert record.</param>
		''' <remarks></remarks>
		public shared sub Insert(byval s_allowancecalculation as s_AllowanceCalculation, byval transaction as DbTransaction, byval connectionStringName as string, byref AllowanceCalculationid as Integer)
			dim db as Database

			if string.IsNullOrEmpty(connectionStringName) then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			end if

			dim dbCommand as DbCommand

			dim sqlQuery as StringBuilder = new StringBuilder()

			sqlQuery.Append("insert into s_AllowanceCalculation(")
			sqlQuery.Append("[EntryDate], [AllowanceDeductionID], [T_AlownacelDeductionId], [WithEffectFrom], [Percentage], [CreatedBy], [CreatedOn], [LastModifyBy], [LastModifiedOn]")
			sqlQuery.Append(") values( ")
			sqlQuery.AppendFormat("{0}", db.BuildParameterName("EntryDate"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("AllowanceDeductionID"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("T_AlownacelDeductionId"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("WithEffectFrom"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("Percentage"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("CreatedOn"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifyBy"))
			sqlQuery.AppendFormat(", {0}", db.BuildParameterName("LastModifiedOn"))
			sqlQuery.Append(")")
			sqlQuery.Append(" select scope_identity()")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			
			dim oEntryDate As Object
			if s_allowancecalculation.EntryDate.HasValue AndAlso s_allowancecalculation.EntryDate.Value <> DateTime.MinValue then
				oEntryDate = s_allowancecalculation.EntryDate
			else
				oEntryDate = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("EntryDate"), DbType.DateTime, oEntryDate)
			
			dim oAllowanceDeductionID As Object
			if s_allowancecalculation.AllowanceDeductionID.HasValue then
				oAllowanceDeductionID = s_allowancecalculation.AllowanceDeductionID
			else
				oAllowanceDeductionID = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, oAllowanceDeductionID)
			
			dim oT_AlownacelDeductionId As Object
			if s_allowancecalculation.T_AlownacelDeductionId.HasValue then
				oT_AlownacelDeductionId = s_allowancecalculation.T_AlownacelDeductionId
			else
				oT_AlownacelDeductionId = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("T_AlownacelDeductionId"), DbType.Int32, oT_AlownacelDeductionId)
			
			dim oWithEffectFrom As Object
			if s_allowancecalculation.WithEffectFrom.HasValue AndAlso s_allowancecalculation.WithEffectFrom.Value <> DateTime.MinValue then
				oWithEffectFrom = s_allowancecalculation.WithEffectFrom
			else
				oWithEffectFrom = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, oWithEffectFrom)
			
			dim oPercentage As Object
			if s_allowancecalculation.Percentage.HasValue then
				oPercentage = s_allowancecalculation.Percentage
			else
				oPercentage = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, oPercentage)
			
			dim oCreatedBy As Object
			if s_allowancecalculation.CreatedBy.HasValue then
				oCreatedBy = s_allowancecalculation.CreatedBy
			else
				oCreatedBy = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, oCreatedBy)
			
			dim oCreatedOn As Object
			if s_allowancecalculation.CreatedOn.HasValue AndAlso s_allowancecalculation.CreatedOn.Value <> DateTime.MinValue then
				oCreatedOn = s_allowancecalculation.CreatedOn
			else
				oCreatedOn = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, oCreatedOn)
			
			dim oLastModifyBy As Object
			if s_allowancecalculation.LastModifyBy.HasValue then
				oLastModifyBy = s_allowancecalculation.LastModifyBy
			else
				oLastModifyBy = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, oLastModifyBy)
			
			dim oLastModifiedOn As Object
			if s_allowancecalculation.LastModifiedOn.HasValue AndAlso s_allowancecalculation.LastModifiedOn.Value <> DateTime.MinValue then
				oLastModifiedOn = s_allowancecalculation.LastModifiedOn
			else
				oLastModifiedOn = DBNull.Value
			End If

			db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, oLastModifiedOn)
			
			try
				if transaction is nothing then
					AllowanceCalculationid = CInt(db.ExecuteScalar(dbCommand))
				else
					AllowanceCalculationid = CInt(db.ExecuteScalar(dbCommand, transaction))
				end if
			catch ex as Exception
				throw ex
			finally
				if transaction is nothing AndAlso dbCommand.Connection IsNot nothing AndAlso dbCommand.Connection.State = ConnectionState.Open then
					dbCommand.Connection.Close()
				end if				
			end try
        end sub

        #End Region

        #Region "Update Overloads Method"

        ''' <summary>
        ''' This method updates a record in the s_AllowanceCalculation table using transaction.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be updated.</param>
        ''' <remarks></remarks>
        public shared function Update(byval s_allowancecalculation as s_AllowanceCalculation) as integer
            dim rowsAffected as integer = Update(s_allowancecalculation, nothing, nothing, string.Empty)
            return rowsAffected                        
        end function

        ''' <summary>
        ''' This method updates a record in the s_AllowanceCalculation table using transaction and connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be updated.</param>
        ''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to update record into the s_AllowanceCalculation table.</param>
        ''' <remarks></remarks>
        public shared function Update(byval s_allowancecalculation as s_AllowanceCalculation, byval transaction as DbTransaction) as integer
            dim rowsAffected as integer = Update(s_allowancecalculation, nothing, transaction, string.Empty)
            return rowsAffected                        
        end function

        ''' <summary>
        ''' This method updates a record in the s_AllowanceCalculation table using connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be updated.</param>
        ''' <param name="connectionStringName">Connection string name which is used to update record.</param>
        ''' <remarks></remarks>
        public shared function Update(byval s_allowancecalculation as s_AllowanceCalculation, byval transaction as DbTransaction, byval connectionStringName as string) as integer
            dim rowsAffected as integer = Update(s_allowancecalculation, nothing, transaction, connectionStringName)
            return rowsAffected                        
        end function

		''' <summary>
		''' This method updates a record in the s_AllowanceCalculation table.
		''' </summary>
		''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be updated.</param>
		''' <param name="criteria">Criteria which is used to update record.</param>
		''' <remarks></remarks>
		public shared function Update(byval s_allowancecalculation as s_AllowanceCalculation, byval criteria as string) as integer
			dim rowsAffected as integer = Update(s_allowancecalculation, criteria, nothing, string.Empty)
			return rowsAffected
		end function

		''' <summary>
		''' This method updates a record in the s_AllowanceCalculation table using connectionstring name.
		''' </summary>
		''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be updated.</param>
		''' <param name="criteria">Criteria which is used to update record.</param>
		''' <param name="connectionStringName">Connection string name which is used to update record.</param>
		''' <remarks></remarks>
		public shared function Update(byval s_allowancecalculation as s_AllowanceCalculation, byval criteria as string, byval connectionStringName as string) as integer
			dim rowsAffected as integer = Update(s_allowancecalculation, criteria, nothing, connectionStringName)
			return rowsAffected
		end function

		''' <summary>
		''' This method updates a record in the s_AllowanceCalculation table using transaction and connectionstring name.
		''' </summary>
		''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be updated.</param>
		''' <param name="criteria">Criteria which is used to update record.</param>
		''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to update record into the s_AllowanceCalculation table.</param>
		''' <remarks></remarks>
		public shared function Update(byval s_allowancecalculation as s_AllowanceCalculation, byval criteria as string, byval transaction as DbTransaction) as integer
			dim rowsAffected as integer = Update(s_allowancecalculation, criteria, transaction, string.Empty)
			return rowsAffected
		end function

		''' <summary>
        ''' This method updates a record in the s_AllowanceCalculation table using transaction and connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be updated.</param>
		''' <param name="criteria">Criteria which is used to update record.</param>
        ''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to update record into the s_AllowanceCalculation table.</param>
        ''' <param name="connectionStringName">Connection string name which is used to update record.</param>
        ''' <remarks></remarks>
		public shared function Update(byval s_allowancecalculation as s_AllowanceCalculation, byval criteria as string, byval transaction as DbTransaction, byval connectionStringName as string) as integer
			dim db as Database

			if (string.IsNullOrEmpty(connectionStringName)) then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			end if

			dim dbCommand as DbCommand

			dim sqlQuery as StringBuilder = new StringBuilder()
			if (s_allowancecalculation.EntryDate IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("EntryDate = {0}", db.BuildParameterName("EntryDate"))
			end if


			if (s_allowancecalculation.AllowanceDeductionID IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("AllowanceDeductionID = {0}", db.BuildParameterName("AllowanceDeductionID"))
			end if


			if (s_allowancecalculation.T_AlownacelDeductionId IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("T_AlownacelDeductionId = {0}", db.BuildParameterName("T_AlownacelDeductionId"))
			end if


			if (s_allowancecalculation.WithEffectFrom IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("WithEffectFrom = {0}", db.BuildParameterName("WithEffectFrom"))
			end if


			if (s_allowancecalculation.Percentage IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("Percentage = {0}", db.BuildParameterName("Percentage"))
			end if


			if (s_allowancecalculation.CreatedBy IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("CreatedBy = {0}", db.BuildParameterName("CreatedBy"))
			end if


			if (s_allowancecalculation.CreatedOn IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("CreatedOn = {0}", db.BuildParameterName("CreatedOn"))
			end if


			if (s_allowancecalculation.LastModifyBy IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("LastModifyBy = {0}", db.BuildParameterName("LastModifyBy"))
			end if


			if (s_allowancecalculation.LastModifiedOn IsNot Nothing) then
				if Not String.IsNullOrEmpty(sqlQuery.ToString()) then
					sqlQuery.Append(", ")
				end if

				sqlQuery.AppendFormat("LastModifiedOn = {0}", db.BuildParameterName("LastModifiedOn"))
			end if

			If sqlQuery.Length = 0 Then
				Return 0
			End If

			if String.IsNullOrEmpty(criteria) then
				sqlQuery.AppendFormat("  where  AllowanceCalculationid = {0}", db.BuildParameterName("AllowanceCalculationid"))
			else
				sqlQuery.AppendFormat(" where {0}", criteria)
			end if

			sqlQuery.Insert(0, "update s_AllowanceCalculation set ")

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())
			
			if (s_allowancecalculation.EntryDate IsNot Nothing) then
				if (s_allowancecalculation.EntryDate.Value = DateTime.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("EntryDate"), DbType.DateTime, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("EntryDate"), DbType.DateTime, s_allowancecalculation.EntryDate) 
				end if
			end if
			
			if (s_allowancecalculation.AllowanceDeductionID IsNot Nothing) then
				if (s_allowancecalculation.AllowanceDeductionID.Value = int32.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceDeductionID"), DbType.Int32, s_allowancecalculation.AllowanceDeductionID) 
				end if
			end if
			
			if (s_allowancecalculation.T_AlownacelDeductionId IsNot Nothing) then
				if (s_allowancecalculation.T_AlownacelDeductionId.Value = int32.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("T_AlownacelDeductionId"), DbType.Int32, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("T_AlownacelDeductionId"), DbType.Int32, s_allowancecalculation.T_AlownacelDeductionId) 
				end if
			end if
			
			if (s_allowancecalculation.WithEffectFrom IsNot Nothing) then
				if (s_allowancecalculation.WithEffectFrom.Value = DateTime.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("WithEffectFrom"), DbType.DateTime, s_allowancecalculation.WithEffectFrom) 
				end if
			end if
			
			if (s_allowancecalculation.Percentage IsNot Nothing) then
				if (s_allowancecalculation.Percentage.Value = decimal.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("Percentage"), DbType.Decimal, s_allowancecalculation.Percentage) 
				end if
			end if
			
			if (s_allowancecalculation.CreatedBy IsNot Nothing) then
				if (s_allowancecalculation.CreatedBy.Value = int32.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedBy"), DbType.Int32, s_allowancecalculation.CreatedBy) 
				end if
			end if
			
			if (s_allowancecalculation.CreatedOn IsNot Nothing) then
				if (s_allowancecalculation.CreatedOn.Value = DateTime.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("CreatedOn"), DbType.DateTime, s_allowancecalculation.CreatedOn) 
				end if
			end if
			
			if (s_allowancecalculation.LastModifyBy IsNot Nothing) then
				if (s_allowancecalculation.LastModifyBy.Value = int32.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifyBy"), DbType.Int32, s_allowancecalculation.LastModifyBy) 
				end if
			end if
			
			if (s_allowancecalculation.LastModifiedOn IsNot Nothing) then
				if (s_allowancecalculation.LastModifiedOn.Value = DateTime.MinValue) then
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, DBNull.Value)
				else
					db.AddInParameter(dbCommand, db.BuildParameterName("LastModifiedOn"), DbType.DateTime, s_allowancecalculation.LastModifiedOn) 
				end if
			end if

			if String.IsNullOrEmpty(criteria) then
				db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceCalculationid"), DbType.Int32, s_allowancecalculation.AllowanceCalculationid)
			end if

			dim rowsAffected as Integer
			try
				if transaction is nothing then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				end if
			catch ex as Exception
				throw ex
			finally
				if transaction is nothing AndAlso dbCommand.Connection IsNot nothing AndAlso dbCommand.Connection.State = ConnectionState.Open then
					dbCommand.Connection.Close()
				end if
				
			end try

            return rowsAffected        
        end function

        #End Region

        #Region "Delete Overloads Method"

        ''' <summary>
        ''' This method deletes a record in the s_AllowanceCalculation table using transaction.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be deleted.</param>
        ''' <remarks></remarks>
        public shared function Delete(byval s_allowancecalculation as s_AllowanceCalculation) as integer
            dim rowsAffected as integer = Delete(s_allowancecalculation, nothing, nothing, string.Empty)
            return rowsAffected                        
        end function

        ''' <summary>
        ''' This method deletes a record in the s_AllowanceCalculation table using transaction and connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be deleted.</param>
        ''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to delete record from the s_AllowanceCalculation table.</param>
        ''' <remarks></remarks>
        public shared function Delete(byval s_allowancecalculation as s_AllowanceCalculation, byval transaction as DbTransaction) as integer
            dim rowsAffected as integer = Delete(s_allowancecalculation, nothing, transaction, string.Empty)
            return rowsAffected                        
        end function

        ''' <summary>
        ''' This method deletes a record in the s_AllowanceCalculation table using connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be deleted.</param>
        ''' <param name="connectionStringName">Connection string name which is used to delete record.</param>
        ''' <remarks></remarks>
        public shared function Delete(byval s_allowancecalculation as s_AllowanceCalculation, byval transaction as DbTransaction, byval connectionStringName as string) as integer
            dim rowsAffected as integer = Delete(s_allowancecalculation, nothing, transaction, connectionStringName)
            return rowsAffected                        
        end function

		''' <summary>
		''' This method deletes a record in the s_AllowanceCalculation table.
		''' </summary>
		''' <param name="criteria">Criteria which is used to deletes record.</param>
		''' <remarks></remarks>
		public shared function Delete(byval criteria as string) as integer
			dim rowsAffected as integer = Delete(nothing, criteria, nothing, string.Empty)
			return rowsAffected
		end function

		''' <summary>
		''' This method deletes a record in the s_AllowanceCalculation table using connectionstring name.
		''' </summary>
		''' <param name="criteria">Criteria which is used to deletes record.</param>
		''' <param name="connectionStringName">Connection string name which is used to delete record.</param>
		''' <remarks></remarks>
		public shared function Delete(byval criteria as string, byval connectionStringName as string) as integer
			dim rowsAffected as integer = Delete(nothing, criteria, nothing, connectionStringName)
			return rowsAffected
		end function

		''' <summary>
		''' This method deletes a record in the s_AllowanceCalculation table using transaction.
		''' </summary>
		''' <param name="criteria">Criteria which is used to deletes record.</param>
		''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to delete record from the s_AllowanceCalculation table.</param>
		''' <remarks></remarks>
		public shared function Delete(byval criteria as string, byval transaction as DbTransaction) as integer
			dim rowsAffected as integer = Delete(nothing, criteria, transaction, string.Empty)
			return rowsAffected
		end function

		''' <summary>
        ''' This method deletes a record in the s_AllowanceCalculation table using transaction and connectionstring name.
        ''' </summary>
        ''' <param name="s_allowancecalculation">An instance of <see cref="s_AllowanceCalculation"></see> class that has to be deleted.</param>
		''' <param name="criteria">Criteria which is used to deletes record.</param>
        ''' <param name="transaction">A valid <see cref="DbTransaction"></see> object to delete record from the s_AllowanceCalculation table.</param>
        ''' <param name="connectionStringName">Connection string name which is used to delete record.</param>
        ''' <remarks></remarks>
        public shared function Delete(byval s_allowancecalculation as s_AllowanceCalculation, byval criteria as string, byval transaction as DbTransaction, byval connectionStringName as string) as integer
			dim db as Database

			if string.IsNullOrEmpty(connectionStringName) then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			end if

			dim dbCommand as DbCommand

			dim sqlQuery as StringBuilder = new StringBuilder()

			sqlQuery.AppendFormat("delete from s_AllowanceCalculation")

			if String.IsNullOrEmpty(criteria) then
				sqlQuery.AppendFormat(" where AllowanceCalculationid =  {0}", db.BuildParameterName("AllowanceCalculationid"))
			else
				sqlQuery.AppendFormat(" where {0}", criteria)
			end if

			dbCommand = db.GetSqlStringCommand(sqlQuery.ToString())

			if String.IsNullOrEmpty(criteria) then
				db.AddInParameter(dbCommand, db.BuildParameterName("AllowanceCalculationid"), DbType.Int32, s_allowancecalculation.AllowanceCalculationid)
			end if

			dim rowsAffected as Integer
			try
				if transaction is nothing then
					rowsAffected = db.ExecuteNonQuery(dbCommand)
				else
					rowsAffected = db.ExecuteNonQuery(dbCommand, transaction)
				end if
			catch ex as Exception
				throw ex
			finally
				if transaction is nothing AndAlso dbCommand.Connection IsNot nothing AndAlso dbCommand.Connection.State = ConnectionState.Open then
					dbCommand.Connection.Close()
				end if				
			end try

            return rowsAffected        
        end function

        #End Region

        #Region "Retrieve Overloads Method"

        ''' <summary>
        ''' This method retrieves a record from the s_AllowanceCalculation table.
        ''' </summary>
        ''' <param name="criteria">Criteria which is used to retrieve records.</param>
        ''' <param name="connectionStringName">Connection string name which is used to retrieve record.</param>
        ''' <returns>Returns the list of <see cref="s_AllowanceCalculation"></see></returns>
        ''' <remarks></remarks>
        Public shared function Retrieve(byval criteria as string, byval connectionStringName as string) as List(Of s_AllowanceCalculation)
			dim db as Database

			dim sqlQuery as string = "select * from s_AllowanceCalculation"

			if not string.IsNullOrEmpty(criteria) then
				sqlQuery &= " where " & criteria
			end if

			if string.IsNullOrEmpty(connectionStringName) then
				db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
			else
				db = DatabaseFactory.CreateDatabase(connectionStringName)
			end if
            
			dim dataReader as DbDataReader = nothing

			try
				dataReader = CType(db.ExecuteReader(CommandType.Text, sqlQuery), DbDataReader)
				Return BuildList(dataReader)
			catch ex as Exception
				throw ex
			finally
				if dataReader IsNot nothing AndAlso Not dataReader.IsClosed then
					dataReader.Close()
				end if
			end try
        end function

        ''' <summary>
        ''' This method retrieves a record from the s_AllowanceCalculation table.
        ''' </summary>
        ''' <returns>Returns the list of <see cref="s_AllowanceCalculation"></see></returns>
        ''' <remarks></remarks>
        public shared function Retrieve() as List(Of s_AllowanceCalculation)
            dim s_allowancecalculationList as List(Of s_AllowanceCalculation) = Retrieve(string.Empty, string.Empty)            
            return s_allowancecalculationList
        end function

        ''' <summary>
        ''' This method retrieves a record from the s_AllowanceCalculation table.
        ''' </summary>
		''' <param name="criteria">Criteria which is used to retrieve records.</param>
        ''' <returns>Returns the list of <see cref="s_AllowanceCalculation"></see></returns>
        ''' <remarks></remarks>
		Public shared function Retrieve(byval criteria as string) as List(Of s_AllowanceCalculation)
            dim s_allowancecalculationList as List(Of s_AllowanceCalculation) = Retrieve(criteria, string.Empty)            
            return s_allowancecalculationList
        end function

        ''' <summary>
        ''' This method retrieves a record from the s_AllowanceCalculation table.
        ''' </summary>
        ''' <param name="allowancecalculationid">Key of the record which has to be retrieved.</param>
        ''' <param name="connectionStringName">Connection string name which is used to retrieve record.</param>
        ''' <returns>Returns an instance of <see cref="s_AllowanceCalculation"></see> class.</returns>
        ''' <remarks></remarks>
		Public shared function RetrieveByKey(byval allowancecalculationid as Integer, byval connectionStringName as String) as s_AllowanceCalculation
			dim s_allowancecalculationList as List(Of s_AllowanceCalculation) = Retrieve(string.Format("AllowanceCalculationid = {0}", allowancecalculationid), connectionStringName)

            if s_allowancecalculationList.Count = 0 then
                Return nothing
            end if
            Return s_allowancecalculationList(0)
        end function

        ''' <summary>
        ''' This method retrieves a record from the s_AllowanceCalculation table.
        ''' </summary>
        ''' <param name="allowancecalculationid">Key of the record which has to be retrieved.</param>
        ''' <returns>Returns an instance of <see cref="s_AllowanceCalculation"></see> class.</returns>
        ''' <remarks></remarks>
		Public shared function RetrieveByKey(byval allowancecalculationid as Integer) as s_AllowanceCalculation
			Return RetrieveByKey(allowancecalculationid, string.Empty)
        end function

        ''' <summary>
        ''' This method Build the list of objects.
        ''' </summary>
        ''' <param name="dataReader">An instance of <see cref="DbDataReader"></see> which Represents  a way to read a forward-only stream of rows.</param>
        ''' <returns>Returns a list of <see cref="s_AllowanceCalculation"></see></returns>
        ''' <remarks></remarks>
        private shared function BuildList(byval dataReader as DbDataReader) as List(Of s_AllowanceCalculation)
            dim s_allowancecalculationList as new List(Of s_AllowanceCalculation)
			dim allowanceCalculation as s_AllowanceCalculation

            while dataReader.Read()
				allowanceCalculation = new s_AllowanceCalculation()

				
				if Not IsDBNull(dataReader("AllowanceCalculationid")) then
					allowanceCalculation.AllowanceCalculationid = Convert.ToInt32(dataReader("AllowanceCalculationid"))
				end if

				
				if Not IsDBNull(dataReader("EntryDate")) then
					allowanceCalculation.EntryDate = Convert.ToDateTime(dataReader("EntryDate"))
				end if

				
				if Not IsDBNull(dataReader("AllowanceDeductionID")) then
					allowanceCalculation.AllowanceDeductionID = Convert.ToInt32(dataReader("AllowanceDeductionID"))
				end if

				
				if Not IsDBNull(dataReader("T_AlownacelDeductionId")) then
					allowanceCalculation.T_AlownacelDeductionId = Convert.ToInt32(dataReader("T_AlownacelDeductionId"))
				end if

				
				if Not IsDBNull(dataReader("WithEffectFrom")) then
					allowanceCalculation.WithEffectFrom = Convert.ToDateTime(dataReader("WithEffectFrom"))
				end if

				
				if Not IsDBNull(dataReader("Percentage")) then
					allowanceCalculation.Percentage = Convert.ToDecimal(dataReader("Percentage"))
				end if

				
				if Not IsDBNull(dataReader("CreatedBy")) then
					allowanceCalculation.CreatedBy = Convert.ToInt32(dataReader("CreatedBy"))
				end if

				
				if Not IsDBNull(dataReader("CreatedOn")) then
					allowanceCalculation.CreatedOn = Convert.ToDateTime(dataReader("CreatedOn"))
				end if

				
				if Not IsDBNull(dataReader("LastModifyBy")) then
					allowanceCalculation.LastModifyBy = Convert.ToInt32(dataReader("LastModifyBy"))
				end if

				
				if Not IsDBNull(dataReader("LastModifiedOn")) then
					allowanceCalculation.LastModifiedOn = Convert.ToDateTime(dataReader("LastModifiedOn"))
				end if

				s_allowancecalculationList.Add(allowanceCalculation)
            end while

			Return s_allowancecalculationList
        end function

        #Region "Mapping Methods"

        ''' <summary>
        ''' This method maps the data table rows with the property of <see cref="s_AllowanceCalculation"></see> class.
        ''' </summary>
        ''' <param name="dt">An instance of <see cref="DataTable"></see> class that contains the records.</param>
        ''' <returns>Returns list of <see cref="s_AllowanceCalculation"></see></returns>
        ''' <remarks></remarks>
		public shared function ToListOfObjects(byval dt as DataTable) as List(Of s_AllowanceCalculation)
            if dt.Rows.Count= 0 then
				return nothing
            end if

			dim s_allowancecalculationList as New List(Of s_AllowanceCalculation)

			dim allowanceCalculation as new s_AllowanceCalculation()
			dim propertyInfoList as PropertyInfo() = allowanceCalculation.[GetType]().GetProperties()

			dim count as Integer = 0
			while count < dt.Rows.Count
				dim dr as DataRow = dt.Rows(count)
				allowanceCalculation = new s_AllowanceCalculation()

				for each pi as PropertyInfo in propertyInfoList
					if dr(pi.Name) Is DBNull.Value then
						pi.SetValue(allowanceCalculation, nothing, nothing)
					else
						pi.SetValue(allowanceCalculation, dr(pi.Name), nothing)
					end if
				next

				s_allowancecalculationList.Add(allowanceCalculation)
				count += 1
			end while

			allowanceCalculation = nothing
			propertyInfoList = nothing

            return s_allowancecalculationList
        end function

        ''' <summary>
        ''' This method maps the s_AllowanceCalculation object list with the Datatable.
        ''' </summary>
        ''' <param name="s_allowancecalculationList">List of <see cref="s_AllowanceCalculation"></see> objects which is used to map table.</param>
        ''' <returns>Returns an instance of <see cref="DataTable"></see> class.</returns>
        ''' <remarks></remarks>
		public shared function ToDataTable(byval s_allowancecalculationList as List(Of s_AllowanceCalculation)) as DataTable
            if s_allowancecalculationList.Count = 0 then
				return nothing
			end if

			dim propertyInfoList as PropertyInfo() = s_allowancecalculationList(0).[GetType]().GetProperties()

			dim dt as DataTable = new DataTable()
			dim count as Integer = 0
			while count < propertyInfoList.Length
				dim pi as PropertyInfo = propertyInfoList(count)

				if pi.PropertyType.IsGenericType then
					dt.Columns.Add(new DataColumn(pi.Name, Type.GetType(pi.PropertyType.ToString().Substring(pi.PropertyType.ToString().IndexOf("[")).Replace("[", "").Replace("]", ""), false, true)))
				else
					dt.Columns.Add(new DataColumn(pi.Name, pi.PropertyType))
				end if

				count += 1
			end while

			dim dr as DataRow
			count = 0

			while count < s_allowancecalculationList.Count
				dim allowanceCalculation as s_AllowanceCalculation = s_allowancecalculationList(count)

				dr = dt.NewRow()

				for each pi as PropertyInfo in propertyInfoList
					if pi.GetValue(allowanceCalculation, nothing) Is Nothing then
						dr(pi.Name) = DBNull.Value
					Else
						dr(pi.Name) = pi.GetValue(allowanceCalculation, nothing)
					end if
				next

				dt.Rows.Add(dr)
				count += 1
			end while

			dr = nothing
			propertyInfoList = nothing

            return dt
        end function

        #End Region

        #End Region
    End Class

    #End Region
End Namespace
