Imports System.Reflection

Public Class MainFormTests
    ''' <summary>
    ''' MyApplication.OnCreateMainForm 이 만드는 주 창
    ''' </summary>
    Public Shared Function fnCreateMainForm() As Form
        Dim tApp As Type = GetType(TodayDo.frmMain).Assembly.GetType("TodayDo.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(tApp, True)
        tApp.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Return CType(tApp.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(app, Nothing), Form)
    End Function

    <Fact>
    Public Sub MainFormIsMdiContainerWithTheMenu()
        Using frm As Form = fnCreateMainForm()
            frm.Show()
            Application.DoEvents()
            Assert.IsType(Of TodayDo.frmMain)(frm)
            Assert.True(frm.IsMdiContainer)
            Assert.Equal("오늘 뭐했나", frm.Text)
            Dim texts = frm.MainMenuStrip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray
            Assert.Equal({"작업요청", "업데이트 내역", "발신번호 등록", "휴대폰 인증", "우편번호(지번)", "우편번호(도로명)", "컨트롤 모음", "업데이트 확인"}, texts)
            frm.Close()
        End Using
    End Sub
End Class
