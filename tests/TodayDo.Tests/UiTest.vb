Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' 모달 창(MsgBox, ShowDialog)을 띄우는 코드를 시험할 때 쓰는 도우미
''' </summary>
Public Module UiTest
    ''' <summary>
    ''' action 을 실행하는 동안 뜨는 모달 창마다 onModal 을 불러 답을 정하게 하고, 그 창의 글을 texts 에 모은다.
    ''' onModal 이 Nothing 을 돌려주면 그 창은 그대로 둔다(다음 틱에 다시 묻는다).
    ''' </summary>
    Public Function fnRunModal(ByVal action As Action, ByVal onModal As Func(Of Form, DialogResult?)) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 150}
        Dim blnBusy As Boolean = False
        AddHandler t.Tick, Sub()
                               If blnBusy Then Return
                               blnBusy = True
                               Try
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                       If f.Modal AndAlso f.Visible Then
                                           If seen.Add(f) Then texts.Add(fnFormText(f))
                                           Dim answer = onModal(f)
                                           If answer.HasValue Then f.DialogResult = answer.Value
                                       End If
                                   Next
                               Finally
                                   blnBusy = False
                               End Try
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop() : t.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>
    ''' 모든 모달 창에 같은 답을 한다.
    ''' </summary>
    Public Function fnAnswerAll(ByVal action As Action, ByVal answer As DialogResult) As List(Of String)
        Return fnRunModal(action, Function(f) answer)
    End Function

    ''' <summary>
    ''' MsgBox 창이면 본문을, 아니면 제목을 돌려준다.
    ''' </summary>
    Public Function fnFormText(ByVal f As Form) As String
        Dim fi = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fi Is Nothing Then Return f.Text
        Return CStr(fi.GetValue(f))
    End Function

    ''' <summary>
    ''' 컨트롤의 Click 을 사용자가 누른 것처럼 발생시킨다.
    ''' </summary>
    Public Sub fnClick(ByVal ctl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' 사용자가 입력한 것처럼 글상자의 내용을 바꾼다 (TextChanged 가 사용자 입력으로 발생).
    ''' </summary>
    Public Sub fnType(ByVal ctl As TextBox, ByVal strText As String)
        ctl.Text = ""
        ctl.SelectedText = strText
    End Sub

    ''' <summary>
    ''' 폼의 비공개 컨트롤을 이름으로 꺼낸다.
    ''' </summary>
    Public Function fnCtl(Of T)(ByVal target As Object, ByVal name As String) As T
        Return CType(fnField(target, name), T)
    End Function

    ''' <summary>
    ''' 비공개 필드나 컨트롤을 이름으로 읽는다.
    ''' </summary>
    Public Function fnField(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType
        While t IsNot Nothing
            Dim fi = t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return fi.GetValue(target)
            Dim pi = t.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If pi IsNot Nothing AndAlso pi.GetIndexParameters.Length = 0 Then Return pi.GetValue(target, Nothing)
            t = t.BaseType
        End While
        Throw New MissingMemberException(target.GetType.Name, name)
    End Function
End Module
