Imports System.IO

''' <summary>
''' TodayDo 가 함께 배포하는 XML\FormSize.xml, XML\ListSize.xml 로 창 위치와 목록 열 너비가 다음 실행에도 이어지는지
''' </summary>
Public Class LayoutTests
    <Fact>
    Public Sub WindowLayoutAndColumnWidthComeBackAfterARestart()
        Dim strDir As String = Path.Combine(Application.StartupPath, "XML")
        Dim blnMade As Boolean = Not Directory.Exists(strDir)
        Directory.CreateDirectory(strDir)
        For Each f In {"FormSize.xml", "ListSize.xml"}
            File.Copy(Path.Combine(strRepoRoot, "002_TodayDo", "src", "XML", f), Path.Combine(strDir, f), True)
        Next
        Try
            Using frm As New frmJobRequestList("TODAYDO", fnSqlConnection(), "AA020crm0001", 1, "1.0.0.0")
                frm.StartPosition = FormStartPosition.Manual
                frm.Show()
                Application.DoEvents()
                frm.Location = New Point(40, 50)
                frm.Size = New Size(900, 640)
                fnCtl(Of VistaList)(frm, "lvList").Columns(3).Width = 333
                Application.DoEvents()
                frm.Close()
            End Using
            Using frm As New frmJobRequestList("TODAYDO", fnSqlConnection(), "AA020crm0001", 1, "1.0.0.0")
                frm.StartPosition = FormStartPosition.Manual
                frm.Show()
                Application.DoEvents()
                Assert.Equal(New Point(40, 50), frm.Location)
                Assert.Equal(New Size(900, 640), frm.Size)
                Assert.Equal(333, fnCtl(Of VistaList)(frm, "lvList").Columns(3).Width)
                frm.Close()
            End Using
        Finally
            For Each f In {"FormSize.xml", "ListSize.xml"}
                File.Delete(Path.Combine(strDir, f))
            Next
            If blnMade Then Directory.Delete(strDir)
        End Try
    End Sub
End Class
