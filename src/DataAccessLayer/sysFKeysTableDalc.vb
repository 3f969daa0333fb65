Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Text
Imports System.Collections.Generic
Imports System.Data.Common
Imports System.Reflection

Imports Microsoft.Practices.EnterpriseLibrary.Data

Imports Pelravia.Bank.Model
Imports Pelravia.Practices.EnterpriseLibrary.Data
Namespace DataAccessLayer
	Public Class sysFKeysTableDalc
        ''' <summary>
        ''' Uses the configured default connection and no transaction. The empty name is what makes
        ''' the full overload fall back to ConfigManager.ConnectionStringName.
        ''' </summary>
        Public Shared Sub Insert(ByVal sysfkeystable As sysFKeysTable)
            Insert(sysfkeystable, Nothing, String.Empty)
        End Sub

        ''' <summary>
        ''' Runs outside any transaction on the named connection. Passing Nothing or an empty name
        ''' still selects the configured default.
        ''' </summary>
        Public Shared Sub Insert(ByVal sysfkeystable As sysFKeysTable, ByVal connectionStringName As String)
            Insert(sysfkeystable, Nothing, connectionStringName)
        End Sub

        ''' <summary>
        ''' Runs the insert inside the caller's transaction. The caller keeps the commit, the
        ''' rollback and the connection, so this path never closes it.
        ''' </summary>
        Public Shared Sub Insert(ByVal sysfkeystable As sysFKeysTable, ByVal transaction As DbTransaction)
            Insert(sysfkeystable, transaction, String.Empty)
        End Sub

        ''' <summary>
        ''' Builds a parameterised insert covering all eight columns and binds each property value,
        ''' mapping Nothing to SQL NULL. After executing, it closes the connection only when no
        ''' caller transaction owns it.
        ''' </summary>
        Public Shared Sub Insert(ByVal sysfkeystable As sysFKeysTable, ByVal transaction As DbTransaction, ByVal connectionStringName As String)
            Dim db As Database
            ' Empty and Nothing are treated alike, so only a non-empty name overrides
            ' ConfigManager.ConnectionStringName.
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dbCommand As DbCommand
            Dim commandDescriptor As Object

            Dim commandText As New StringBuilder
            commandText.Append("insert into sysFKeysTable(")

            ' The column order here must match the order of the placeholders appended below,
            ' because values are paired with columns by position in the SQL text.
            commandText.Append("[foreign_key_name], [keycnt], [foreign_table], [foreign_column_1], [foreign_column_2], [primary_table], [primary_column_1], [primary_column_2]")

            commandText.Append(") values( ")

            ' BuildParameterName adds the provider's prefix, for example "@foreign_key_name" for
            ' SQL Server. The same call is repeated in AddInParameter so the placeholder and the
            ' parameter name agree.
            commandText.AppendFormat("{0}", db.BuildParameterName("foreign_key_name"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("keycnt"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("foreign_table"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("foreign_column_1"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("foreign_column_2"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("primary_table"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("primary_column_1"))
            commandText.AppendFormat(", {0}", db.BuildParameterName("primary_column_2"))

            commandText.Append(")")

            dbCommand = db.GetSqlStringCommand(commandText.ToString())
            ' Each property is checked the same way: Nothing becomes DBNull.Value, so the column
            ' is stored as NULL. An empty string is not Nothing and is stored as an empty string.
            If Not (sysfkeystable.foreign_key_name Is Nothing) Then
                commandDescriptor = sysfkeystable.foreign_key_name
            Else
                commandDescriptor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("foreign_key_name"), DbType.String, commandDescriptor)
            ' keycnt is Nullable(Of Int16). HasValue False sends NULL, while an explicit 0 is sent
            ' as 0.
            If sysfkeystable.keycnt.HasValue Then
                commandDescriptor = sysfkeystable.keycnt
            Else
                commandDescriptor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("keycnt"), DbType.Int16, commandDescriptor)
            If Not (sysfkeystable.foreign_table Is Nothing) Then
                commandDescriptor = sysfkeystable.foreign_table
            Else
                commandDescriptor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("foreign_table"), DbType.String, commandDescriptor)
            If Not (sysfkeystable.foreign_column_1 Is Nothing) Then
                commandDescriptor = sysfkeystable.foreign_column_1
            Else
                commandDescriptor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("foreign_column_1"), DbType.String, commandDescriptor)
            If Not (sysfkeystable.foreign_column_2 Is Nothing) Then
                commandDescriptor = sysfkeystable.foreign_column_2
            Else
                commandDescriptor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("foreign_column_2"), DbType.String, commandDescriptor)
            If Not (sysfkeystable.primary_table Is Nothing) Then
                commandDescriptor = sysfkeystable.primary_table
            Else
                commandDescriptor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("primary_table"), DbType.String, commandDescriptor)
            If Not (sysfkeystable.primary_column_1 Is Nothing) Then
                commandDescriptor = sysfkeystable.primary_column_1
            Else
                commandDescriptor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("primary_column_1"), DbType.String, commandDescriptor)
            If Not (sysfkeystable.primary_column_2 Is Nothing) Then
                commandDescriptor = sysfkeystable.primary_column_2
            Else
                commandDescriptor = DBNull.Value
            End If
            db.AddInParameter(dbCommand, db.BuildParameterName("primary_column_2"), DbType.String, commandDescriptor)

            ' ExecuteScalar runs the insert, and its return value is not used.
            Try
                If transaction Is Nothing Then
                    db.ExecuteScalar(dbCommand)
                Else
                    db.ExecuteScalar(dbCommand, transaction)
                End If
            Catch ex As Exception
                Throw (ex)

            Finally
                ' With a transaction the connection belongs to the caller and is left open.
                ' Without one, it is closed here if the command still holds an open connection, on
                ' success and on failure alike.
                If transaction Is Nothing AndAlso Not dbCommand.Connection Is Nothing AndAlso dbCommand.Connection.State = ConnectionState.Open Then
                    dbCommand.Connection.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Returns every row, optionally filtered. criteria is appended verbatim after " where ",
        ''' so it must be valid SQL; for example "keycnt = 2" yields "select * from sysFKeysTable
        ''' where keycnt = 2". Nothing or an empty criteria reads the whole table.
        ''' </summary>
        Public Shared Function Retrieve(ByVal criteria As String, ByVal connectionStringName As String) As List(Of sysFKeysTable)
            Dim commandText As String = "select * from sysFKeysTable"
            If Not String.IsNullOrEmpty(criteria) Then
                commandText = commandText & " where " & criteria
            End If

            Dim db As Database
            If String.IsNullOrEmpty(connectionStringName) Then
                db = DatabaseFactory.CreateDatabase(ConfigManager.ConnectionStringName)
            Else
                db = DatabaseFactory.CreateDatabase(connectionStringName)
            End If

            Dim dataReader As DbDataReader = Nothing
            Try
                ' The reader is consumed fully by BuildList before it is closed in Finally.
                dataReader = db.ExecuteReader(CommandType.Text, commandText)
                Return BuildList(dataReader)
            Catch exception As Exception
                Throw (exception)

            Finally
                ' dataReader stays Nothing when ExecuteReader itself fails, so the close is
                ' guarded. Otherwise the reader is closed whether BuildList finishes or throws.
                If Not (dataReader Is Nothing) Then
                    If Not (dataReader.IsClosed) Then
                        dataReader.Close()
                    End If
                End If
            End Try
        End Function

        Public Shared Function Retrieve() As List(Of sysFKeysTable)
            ' Empty criteria and an empty connection name mean the whole table on the default
            ' connection.
            Return Retrieve(String.Empty, String.Empty)
        End Function

        Public Shared Function Retrieve(ByVal criteria As String) As List(Of sysFKeysTable)
            ' Filters with criteria on the default connection.
            Return Retrieve(criteria, String.Empty)
        End Function

        ''' <summary>
        ''' Reads each remaining row into a new object. A NULL column leaves the property at
        ''' Nothing, or at no value for keycnt. Columns are looked up by name, so the result set
        ''' must contain all eight; the "select *" in Retrieve supplies them.
        ''' </summary>
        Private Shared Function BuildList(ByVal dataReader As DbDataReader) As List(Of sysFKeysTable)
            Dim recordsList As New List(Of sysFKeysTable)
            Dim sysfkeystable As sysFKeysTable
            While dataReader.Read = True
                sysfkeystable = New sysFKeysTable()

                If Not IsDBNull(dataReader("foreign_key_name")) Then sysfkeystable.foreign_key_name = CType(dataReader("foreign_key_name"), String)

                ' CType converts the smallint to Int16, which is then stored in the Nullable
                ' property. For example, a column value of 2 gives keycnt.Value = 2.
                If Not IsDBNull(dataReader("keycnt")) Then sysfkeystable.keycnt = CType(dataReader("keycnt"), Int16)

                If Not IsDBNull(dataReader("foreign_table")) Then sysfkeystable.foreign_table = CType(dataReader("foreign_table"), String)

                If Not IsDBNull(dataReader("foreign_column_1")) Then sysfkeystable.foreign_column_1 = CType(dataReader("foreign_column_1"), String)

                If Not IsDBNull(dataReader("foreign_column_2")) Then sysfkeystable.foreign_column_2 = CType(dataReader("foreign_column_2"), String)

                If Not IsDBNull(dataReader("primary_table")) Then sysfkeystable.primary_table = CType(dataReader("primary_table"), String)

                If Not IsDBNull(dataReader("primary_column_1")) Then sysfkeystable.primary_column_1 = CType(dataReader("primary_column_1"), String)

                If Not IsDBNull(dataReader("primary_column_2")) Then sysfkeystable.primary_column_2 = CType(dataReader("primary_column_2"), String)

                recordsList.Add(sysfkeystable)
            End While

            ' An empty result set yields an empty list, never Nothing.
            Return recordsList
        End Function
        ''' <summary>
        ''' Copies DataTable rows into model objects by matching property names to column names.
        ''' Every property name must exist as a column in dt, or the row lookup throws. A table with
        ''' no rows returns Nothing rather than an empty list.
        ''' </summary>
        Public Shared Function ToListOfObjects(ByVal dt As DataTable) As List(Of sysFKeysTable)
            If dt.Rows.Count = 0 Then
                Return Nothing
            End If

            Dim recordsList As New List(Of sysFKeysTable)
            Dim record As sysFKeysTable
            Dim row As DataRow
            ' The property array is read once and reused for every row.
            Dim propertiesOfObject As PropertyInfo() = (New sysFKeysTable).GetType().GetProperties

            For i As Integer = 0 To dt.Rows.Count - 1
                row = dt.Rows(i)
                record = New sysFKeysTable()

                For Each propertyOfObject As PropertyInfo In propertiesOfObject
                    ' DBNull becomes Nothing, which leaves strings as Nothing and keycnt without a
                    ' value. Other values are assigned as they are, so each column's type must be
                    ' assignable to its property; for example, keycnt needs Int16.
                    If row.Item(propertyOfObject.Name) Is DBNull.Value Then
                        propertyOfObject.SetValue(record, Nothing, Nothing)
                    Else
                        propertyOfObject.SetValue(record, row.Item(propertyOfObject.Name), Nothing)
                    End If
                Next

                recordsList.Add(record)
            Next
            record = Nothing
            propertiesOfObject = Nothing
            Return recordsList
        End Function

        ''' <summary>
        ''' Does the reverse of ToListOfObjects: one column per property and one row per item, in
        ''' list order. An empty list returns Nothing rather than an empty table.
        ''' </summary>
        Public Shared Function ToDataTable(ByVal sysfkeystableList As List(Of sysFKeysTable)) As DataTable
            If sysfkeystableList.Count = 0 Then
                Return Nothing
            End If

            ' The columns come from the runtime type of the first item.
            Dim propertiesOfObject As PropertyInfo() = sysfkeystableList(0).GetType().GetProperties
            Dim dt As New DataTable

            '.. Create sysFKeysTable definition for generic list..

            For i As Integer = 0 To propertiesOfObject.Length - 1 Step 1
                Dim prpty As PropertyInfo = propertiesOfObject(i)
                ' DataColumn does not accept Nullable types, so the underlying type is recovered
                ' from the type name. "System.Nullable`1[System.Int16]" is cut at "[" to give
                ' "[System.Int16]", and the brackets are removed to leave "System.Int16".
                ' Type.GetType then resolves this name without throwing and ignoring case.
                If prpty.PropertyType.IsGenericType Then
                    dt.Columns.Add(New DataColumn(prpty.Name, Type.GetType(prpty.PropertyType.ToString.Substring(prpty.PropertyType.ToString.IndexOf("[")).Replace("[", "").Replace("]", ""), False, True)))


                Else
                    dt.Columns.Add(New DataColumn(prpty.Name, prpty.PropertyType))
                End If

            Next


            Dim dr As DataRow
            For i As Integer = 0 To sysfkeystableList.Count - 1 Step 1
                Dim listItem As sysFKeysTable = sysfkeystableList(i)

                dr = dt.NewRow

                For j As Integer = 0 To propertiesOfObject.Length - 1 Step 1
                    Dim property_info As PropertyInfo = propertiesOfObject(j)

                    ' A Nothing string, or a Nullable with no value, is stored as DBNull.Value so
                    ' the cell reads as null in the table.
                    If property_info.GetValue(listItem, Nothing) Is Nothing Then
                        dr(property_info.Name) = DBNull.Value
                    Else
                        dr(property_info.Name) = property_info.GetValue(listItem, Nothing)
                    End If

                Next

                dt.Rows.Add(dr)


            Next

            dr = Nothing
            propertiesOfObject = Nothing


            Return dt


        End Function

	End Class
End Namespace
