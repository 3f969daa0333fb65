Imports System.Reflection

''' <summary>Goes through every entity class of the library, found by reflection.</summary>
Public Class ModelTests

    <Fact>
    Public Sub EveryEntityBuildsEmptyAndFromAllItsFieldsAndCarriesItsColumnMetadata()
        Dim failures As New List(Of String)
        For Each model As Type In GetType(a_CashierLimit).Assembly.GetTypes().Where(Function(t) t.Namespace = GetType(a_CashierLimit).Namespace AndAlso t.IsClass AndAlso Not t.IsAbstract AndAlso Not GetType(Attribute).IsAssignableFrom(t))
            Dim empty As Object = Activator.CreateInstance(model)
            Dim full As ConstructorInfo = model.GetConstructors().OrderByDescending(Function(c) c.GetParameters().Length).First()
            Dim ps As ParameterInfo() = full.GetParameters()
            Dim arguments As Object() = ps.Select(Function(p, i) EveryDalcTests.Value(p.ParameterType, 100 + i)).ToArray()
            Dim built As Object = full.Invoke(arguments)
            For i As Integer = 0 To ps.Length - 1
                ' Some constructors name their arguments with a trailing 1; g_ReportSettings keeps an older name for one.
                Dim column As PropertyInfo = model.GetProperty(ps(i).Name.TrimEnd("1"c), BindingFlags.IgnoreCase Or BindingFlags.Public Or BindingFlags.Instance)
                Dim argument As Object = arguments(i)
                If column Is Nothing Then
                    If Not EveryDalcTests.Columns(model).Any(Function(p) Equals(p.GetValue(built), argument)) Then failures.Add(model.Name & ": argument " & ps(i).Name & " reaches no property")
                ElseIf column.GetValue(empty) IsNot Nothing Then
                    failures.Add(model.Name & ": " & column.Name & " is not Nothing when built empty")
                ElseIf Not Equals(column.GetValue(built), arguments(i)) AndAlso Not (TypeOf arguments(i) Is Byte()) Then
                    failures.Add(String.Format("{0}: argument {1} = {2} but {3} = {4}", model.Name, ps(i).Name, arguments(i), column.Name, column.GetValue(built)))
                End If
            Next
            For Each column As PropertyInfo In EveryDalcTests.Columns(model)
                Dim info As AdDbColumnInfoAttribute = column.GetCustomAttribute(Of AdDbColumnInfoAttribute)()
                If info Is Nothing Then Continue For
                If info.ColumnName IsNot Nothing AndAlso Not info.ColumnName.Equals(column.Name, StringComparison.OrdinalIgnoreCase) Then failures.Add(model.Name & "." & column.Name & " describes column " & info.ColumnName)
                If info.DataType IsNot Nothing AndAlso Not info.DataType.Equals(If(Nullable.GetUnderlyingType(column.PropertyType), column.PropertyType)) Then failures.Add(model.Name & "." & column.Name & " describes type " & info.DataType.Name)
            Next
        Next
        Assert.True(failures.Count = 0, failures.Count & " failures:" & vbLf & String.Join(vbLf, failures))
    End Sub

End Class
