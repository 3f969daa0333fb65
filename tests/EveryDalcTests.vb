Imports System.Reflection
Imports Microsoft.Practices.EnterpriseLibrary.Data

''' <summary>Goes through every Dalc of the library, found by reflection, against the stand-in database.</summary>
<Collection("Database")>
Public Class EveryDalcTests

    <Fact>
    Public Sub EveryDalcWritesReadsConvertsAndDeletesItsRows()
        Dim failures As New List(Of String)
        For Each dalc As Type In Dalcs()
            Try
                Exercise(dalc)
            Catch ex As Exception
                failures.Add(dalc.Name & ": " & If(ex.InnerException, ex).Message & " " & If(ex.InnerException, ex).StackTrace.Split(CChar(vbLf)).FirstOrDefault(Function(l) l.Contains(".DataAccessLayer.")))
            End Try
        Next
        Assert.True(failures.Count = 0, failures.Count & " Dalcs failed:" & vbLf & String.Join(vbLf, failures))
    End Sub

    Friend Shared Function Dalcs() As IEnumerable(Of Type)
        Return GetType(a_CashierLimitDalc).Assembly.GetTypes().Where(Function(t) t.Namespace = GetType(a_CashierLimitDalc).Namespace AndAlso t.GetMethod("ToListOfObjects") IsNot Nothing).OrderBy(Function(t) t.Name)
    End Function

    Friend Shared Sub Exercise(dalc As Type)
        Dim model As Type = dalc.GetMethod("ToListOfObjects").ReturnType.GetGenericArguments()(0)
        Dim modelColumns As List(Of PropertyInfo) = Columns(model)
        Dim retrieveByKey As MethodInfo = Method(dalc, "RetrieveByKey", Function(p) p.All(Function(x) Not x.Name.Equals("connectionStringName", StringComparison.OrdinalIgnoreCase)))
        Dim keys As PropertyInfo() = If(retrieveByKey Is Nothing, {modelColumns(0)}, retrieveByKey.GetParameters().Select(Function(p) Column(model, p.Name)).ToArray())
        Dim insert As MethodInfo = dalc.GetMethods().Where(Function(m) m.Name = "Insert").OrderByDescending(Function(m) m.GetParameters().Length).First()
        Dim identity As PropertyInfo = If(insert.GetParameters().Last().ParameterType.IsByRef, Column(model, insert.GetParameters().Last().Name), Nothing)

        ' Insert: the new identity comes back; RetrieveByKey and Retrieve by criteria give back every value the
        ' Dalc stores (a column that its Insert leaves NULL is one the Dalc does not handle).
        Dim first As Object = Filled(model, 1, identity)
        InsertRow(insert, first, identity)
        Dim db As Database = DatabaseFactory.CreateDatabase("Bank")
        ' rp_ExcelReportConfigDalc_temp keeps its rows in rp_ExcelReportConfig.
        Dim tableName As String = model.Name.Replace("_temp", "")
        Dim stored As DataRow = Assert.Single(db.ExecuteDataSet(db.GetSqlStringCommand("select * from [" & tableName & "] where " & Criteria(keys, first))).Tables(0).Rows)
        Dim unhandled As String() = modelColumns.Where(Function(p) IsDBNull(stored(p.Name))).Select(Function(p) p.Name).ToArray()
        Check("RetrieveByKey after Insert", first, ByKey(dalc, retrieveByKey, keys, first), unhandled)
        Check("Retrieve by criteria", first, Assert.Single(Retrieve(dalc, Criteria(keys, first))), unhandled)

        ' ToDataTable and ToListOfObjects carry the same values.
        Dim list As IList = DirectCast(Activator.CreateInstance(GetType(List(Of )).MakeGenericType(model)), IList)
        list.Add(first)
        Dim table As DataTable = DirectCast(Invoke(dalc, "ToDataTable", list), DataTable)
        Check("ToListOfObjects(ToDataTable)", first, DirectCast(Invoke(dalc, "ToListOfObjects", table), IList)(0), {})

        If dalc.GetMethod("Delete", {GetType(String)}) Is Nothing Then
            Return
        End If
        ' A second row, which Update and Delete by criteria must leave apart from the first.
        Dim second As Object = Filled(model, 2, identity)
        InsertRow(insert, second, identity)
        ' Update by key changes a value (where the Dalc stores a column besides the key).
        Dim changed As Integer = modelColumns.FindIndex(Function(p) Not keys.Contains(p) AndAlso p IsNot identity AndAlso Not unhandled.Contains(p.Name))
        If changed >= 0 Then
            ' An Update that carries nothing but the key has nothing to write and changes no row.
            Dim keyOnly As Object = Activator.CreateInstance(model)
            For Each key As PropertyInfo In keys.Concat({identity}).Where(Function(k) k IsNot Nothing)
                key.SetValue(keyOnly, key.GetValue(first))
            Next
            If modelColumns.All(Function(p) keys.Contains(p) OrElse p Is identity OrElse p.GetValue(keyOnly) Is Nothing) Then
                Assert.Equal(0, CInt(Invoke(dalc, "Update", keyOnly)))
            End If

            modelColumns(changed).SetValue(first, Value(modelColumns(changed).PropertyType, 3002 + changed))
            Assert.Equal(1, CInt(Invoke(dalc, "Update", first)))
            Check("RetrieveByKey after Update", first, ByKey(dalc, retrieveByKey, keys, first), unhandled)

            ' Update and Delete by criteria reach only the rows they name.
            Dim secondChanged As Object = Filled(model, 4, keys(0))
            Assert.Equal(1, CInt(dalc.GetMethod("Update", {model, GetType(String)}).Invoke(Nothing, {secondChanged, Criteria(keys, second)})))
            For Each key As PropertyInfo In keys.Concat({identity}).Where(Function(k) k IsNot Nothing)
                key.SetValue(secondChanged, key.GetValue(second))
            Next
            Check("Retrieve after Update by criteria", secondChanged, Assert.Single(Retrieve(dalc, Criteria(keys, second))), unhandled)
            Check("the row Update by criteria did not name", first, Assert.Single(Retrieve(dalc, Criteria(keys, first))), unhandled)
        End If
        Assert.Equal(1, CInt(dalc.GetMethod("Delete", {GetType(String)}).Invoke(Nothing, {Criteria(keys, second)})))
        Assert.Empty(Retrieve(dalc, Criteria(keys, second)))
        Check("the row Delete by criteria did not name", first, Assert.Single(Retrieve(dalc, Criteria(keys, first))), unhandled)

        ' Delete by key removes the row.
        Assert.Equal(1, CInt(Invoke(dalc, "Delete", first)))
        Assert.Null(ByKey(dalc, retrieveByKey, keys, first))
    End Sub

    Private Shared Function Column(model As Type, name As String) As PropertyInfo
        Return model.GetProperty(name, BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance)
    End Function

    Private Shared Function Method(dalc As Type, name As String, fits As Func(Of ParameterInfo(), Boolean)) As MethodInfo
        Return dalc.GetMethods(BindingFlags.Public Or BindingFlags.Static).FirstOrDefault(Function(m) m.Name = name AndAlso fits(m.GetParameters()))
    End Function

    Private Shared Function Invoke(dalc As Type, name As String, argument As Object) As Object
        Return Method(dalc, name, Function(p) p.Length = 1 AndAlso p(0).ParameterType.IsInstanceOfType(argument)).Invoke(Nothing, {argument})
    End Function

    Private Shared Sub InsertRow(insert As MethodInfo, row As Object, identity As PropertyInfo)
        Dim arguments As Object() = {row, Nothing, String.Empty, Nothing}.Take(insert.GetParameters().Length).ToArray()
        If identity IsNot Nothing Then
            arguments(3) = Activator.CreateInstance(insert.GetParameters()(3).ParameterType.GetElementType())
        End If
        insert.Invoke(Nothing, arguments)
        If identity IsNot Nothing Then
            Assert.NotEqual(0D, Convert.ToDecimal(arguments(3)))
            identity.SetValue(row, Convert.ChangeType(arguments(3), If(Nullable.GetUnderlyingType(identity.PropertyType), identity.PropertyType)))
        End If
    End Sub

    Private Shared Function ByKey(dalc As Type, retrieveByKey As MethodInfo, keys As PropertyInfo(), row As Object) As Object
        If retrieveByKey Is Nothing Then
            Dim found As IList = Retrieve(dalc, Criteria(keys, row))
            Return If(found.Count = 0, Nothing, found(0))
        End If
        Return retrieveByKey.Invoke(Nothing, keys.Select(Function(k) k.GetValue(row)).ToArray())
    End Function

    Private Shared Function Retrieve(dalc As Type, criteria As String) As IList
        Return DirectCast(dalc.GetMethod("Retrieve", {GetType(String)}).Invoke(Nothing, {criteria}), IList)
    End Function

    Private Shared Function Criteria(keys As PropertyInfo(), row As Object) As String
        Return String.Join(" and ", keys.Select(Function(k) String.Format(Globalization.CultureInfo.InvariantCulture, "[{0}] = '{1}'", k.Name, Literal(k.GetValue(row)))))
    End Function

    Private Shared Function Literal(value As Object) As String
        If TypeOf value Is DateTime Then Return CDate(value).ToString("yyyy-MM-dd HH:mm:ss")
        Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
    End Function

    Friend Shared Function Columns(model As Type) As List(Of PropertyInfo)
        Return model.GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(Function(p) p.CanWrite AndAlso p.GetIndexParameters().Length = 0).OrderBy(Function(p) p.MetadataToken).ToList()
    End Function

    ''' <summary>A row whose every column holds a value of its own, unlike its other columns and other seeds' rows.</summary>
    Friend Shared Function Filled(model As Type, seed As Integer, leaveOut As PropertyInfo) As Object
        Dim row As Object = Activator.CreateInstance(model)
        Dim i As Integer = 0
        For Each p As PropertyInfo In Columns(model)
            i += 1
            If p.Name <> If(leaveOut?.Name, "") Then p.SetValue(row, Value(p.PropertyType, seed * 1000 + i))
        Next
        Return row
    End Function

    Friend Shared Function Value(type As Type, n As Integer) As Object
        Select Case If(Nullable.GetUnderlyingType(type), type)
            Case GetType(Integer) : Return n
            Case GetType(Long) : Return CLng(n) * 3
            Case GetType(Short) : Return CShort(n Mod 30000)
            Case GetType(Byte) : Return CByte(n Mod 250)
            Case GetType(Decimal) : Return n + 0.25D
            Case GetType(Double) : Return n + 0.5
            Case GetType(DateTime) : Return New DateTime(2000, 1, 1).AddHours(n)
            Case GetType(Boolean) : Return n Mod 2 = 0
            Case GetType(Guid) : Return New Guid(n, 0, 0, New Byte(7) {})
            Case GetType(Byte()) : Return New Byte() {CByte(n Mod 256), 1, 2}
            Case Else : Return "s" & n
        End Select
    End Function

    Private Shared Sub Check(stage As String, expected As Object, actual As Object, unhandled As String())
        Assert.True(actual IsNot Nothing, stage & ": no row")
        Dim differ As New List(Of String)
        For Each p As PropertyInfo In Columns(expected.GetType())
            Dim e As Object = If(unhandled.Contains(p.Name), Nothing, p.GetValue(expected)), a As Object = p.GetValue(actual)
            If TypeOf e Is Byte() AndAlso TypeOf a Is Byte() Then
                If Not DirectCast(e, Byte()).SequenceEqual(DirectCast(a, Byte())) Then differ.Add(p.Name)
            ElseIf Not Equals(e, a) Then
                differ.Add(String.Format("{0} ({1} <> {2})", p.Name, e, a))
            End If
        Next
        Assert.True(differ.Count = 0, stage & ": " & String.Join(", ", differ))
    End Sub

End Class
