Imports System.Reflection

Public Class AllScreensTests
    ''' <summary>
    ''' 생성자 인자에 줄 평범한 값
    ''' </summary>
    Private Shared Function fnPlainValue(ByVal t As Type) As Object
        ' Value types get their default and other classes a new instance when they have a
        ' parameterless constructor. Anything else gets Nothing, so a constructor that cannot take
        ' Nothing fails and is recorded as a failure.
        If t Is GetType(String) Then Return ""
        If t Is GetType(Date) Then Return Now
        If t Is GetType(Color) Then Return Color.Black
        If t Is GetType(DataTable) Then Return New DataTable
        If t.IsValueType Then Return Activator.CreateInstance(t)
        If t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then Return Activator.CreateInstance(t)
        Return Nothing
    End Function

    <Fact>
    Public Sub EveryFormAndUserControlOpensAndCloses()
        Dim failures As New List(Of String)
        Dim types = GetType(DF).Assembly.GetTypes.Where(Function(t) Not t.IsAbstract AndAlso (GetType(Form).IsAssignableFrom(t) OrElse GetType(UserControl).IsAssignableFrom(t))).ToList
        ' With no types found, Assert.Empty would pass with nothing tested; requiring more than 30
        ' rules that out.
        Assert.True(types.Count > 30, types.Count.ToString)
        For Each t In types
            Try
                fnAnswerAll(Sub()
                                ' The constructor with the fewest parameters is used, so a
                                ' parameterless one wins when it exists.
                                Dim ctor = t.GetConstructors.OrderBy(Function(c) c.GetParameters.Length).First
                                Dim obj = ctor.Invoke(ctor.GetParameters.Select(Function(p) fnPlainValue(p.ParameterType)).ToArray)
                                Dim frm As Form = TryCast(obj, Form)
                                If frm Is Nothing Then
                                    frm = New Form
                                    ' A UserControl cannot be shown alone, so it is hosted on a
                                    ' new Form.
                                    frm.Controls.Add(CType(obj, Control))
                                End If
                                frm.Show()
                                Application.DoEvents()
                                frm.Close()
                                frm.Dispose()
                            End Sub, DialogResult.OK)
            Catch ex As Exception
                ' Exceptions from ctor.Invoke arrive wrapped in TargetInvocationException, so the
                ' inner exception is reported when present. Collecting failures lets one broken
                ' screen not hide the rest.
                failures.Add(t.Name & ": " & If(ex.InnerException, ex).ToString)
            End Try
        Next
        Assert.Empty(failures)
    End Sub
End Class
