Imports System.IO

''' <summary>
''' TodayDo 가 함께 배포하는 XML\FormSize.xml, XML\ListSize.xml 로 창 위치와 목록 열 너비가 다음 실행에도 이어지는지
''' </summary>
Public Class LayoutTests
    ''' <summary>
    ''' Copies the shipped layout files into XML next to the test binaries, runs act, then deletes
    ''' them. The folder is removed only if this helper created it.
    ''' </summary>
    Private Shared Sub fnWithLayoutFiles(ByVal act As Action)
        Dim strDir As String = Path.Combine(Application.StartupPath, "XML")
        Dim blnMade As Boolean = Not Directory.Exists(strDir)
        Directory.CreateDirectory(strDir)
        For Each f In {"FormSize.xml", "ListSize.xml"}
            ' Overwrite is True, so files left by an earlier run are replaced with the shipped
            ' copies.
            File.Copy(Path.Combine(strRepoRoot, "TodayDo", "src", "XML", f), Path.Combine(strDir, f), True)
        Next
        Try
            act()
        Finally
            For Each f In {"FormSize.xml", "ListSize.xml"}
                File.Delete(Path.Combine(strDir, f))
            Next
            If blnMade Then Directory.Delete(strDir)
        End Try
    End Sub

    <Fact>
    Public Sub WindowLayoutAndColumnWidthComeBackAfterARestart()
        fnWithLayoutFiles(
            Sub()
                Using frm As New frmJobRequestList("TODAYDO", fnSqlConnection(), "AA020crm0001", 1, "1.0.0.0")
                    ' Manual start position keeps the form where Location puts it. In the second
                    ' instance it keeps the restored position from being moved by default
                    ' placement.
                    frm.StartPosition = FormStartPosition.Manual
                    frm.Show()
                    Application.DoEvents()
                    frm.Location = New Point(40, 50)
                    frm.Size = New Size(900, 640)
                    ' Column 3 of the list is widened to 333; after a restart the second instance
                    ' must show that width.
                    fnCtl(Of VistaList)(frm, "lvList").Columns(3).Width = 333
                    ' DoEvents lets the resize and width-change messages be handled before Close.
                    Application.DoEvents()
                    frm.Close()
                End Using
                ' A new instance with the same arguments must read back the location, size and
                ' width saved by the first one.
                Using frm As New frmJobRequestList("TODAYDO", fnSqlConnection(), "AA020crm0001", 1, "1.0.0.0")
                    frm.StartPosition = FormStartPosition.Manual
                    frm.Show()
                    Application.DoEvents()
                    Assert.Equal(New Point(40, 50), frm.Location)
                    Assert.Equal(New Size(900, 640), frm.Size)
                    Assert.Equal(333, fnCtl(Of VistaList)(frm, "lvList").Columns(3).Width)
                    frm.Close()
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' 컨트롤 모음의 두 그리드, 도로명 주소 찾기의 두 목록: 한 폼에서 차례로 넓힌 열이 둘 다 다음에 돌아온다.
    ''' </summary>
    <Fact>
    Public Sub GridsAndTwoListsOnOneFormEachKeepTheirWidenedColumn()
        fnWithLayoutFiles(
            Sub()
                ' Run 1 widens the columns and closes the forms; run 2 opens new forms and expects
                ' those widths back.
                For intRun As Integer = 1 To 2
                    Using frm As New frm0AllControl
                        frm.Show() : Application.DoEvents()
                        ' Both grids are on the same form, so each must be saved and restored on
                        ' its own, not overwrite the other.
                        Dim grid1 = fnCtl(Of VistaGrid)(frm, "dgvList"), grid2 = fnCtl(Of VistaGrid)(frm, "VistaGrid1")
                        If intRun = 1 Then
                            grid1.Columns(1).Width = 150
                            grid2.Columns(1).Width = 170
                        Else
                            Assert.Equal({150, 170}, {grid1.Columns(1).Width, grid2.Columns(1).Width})
                        End If
                        frm.Close()
                    End Using
                    Using frm As New frmZipRoad(fnSqlConnection(), "시험", "", "")
                        frm.Show() : Application.DoEvents()
                        ' The second tab is selected so the road list on it is shown before its
                        ' column is read or set.
                        fnCtl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
                        Application.DoEvents()
                        Dim lvZip = fnCtl(Of VistaList)(frm, "lvZip"), lvRoad = fnCtl(Of VistaList)(frm, "lvRoad")
                        If intRun = 1 Then
                            lvZip.Columns(1).Width = 222
                            lvRoad.Columns(1).Width = 244
                        Else
                            Assert.Equal({222, 244}, {lvZip.Columns(1).Width, lvRoad.Columns(1).Width})
                        End If
                        frm.Close()
                    End Using
                Next
            End Sub)
    End Sub

    ''' <summary>
    ''' 자동 너비 목록: 저장된 너비가 기준이 되어 목록을 넓히면 그 비율로 늘고, 열 수가 다르면 저장된 너비는 버려진다.
    ''' </summary>
    <Fact>
    Public Sub AutoSizedListScalesFromItsSavedWidths()
        fnWithLayoutFiles(
            Sub()
                ' Run 1 saves widths, run 2 expects them scaled, and run 3 has a different column
                ' count.
                For intRun As Integer = 1 To 3
                    Using frm As New Form With {.Name = "frmAutoSize"}
                        Dim lv As New VistaList With {.Name = "lvAuto", .View = View.Details, .Size = New Size(225, 100), .fnAutoSizeColumn = True}
                        ' Runs 1 and 2 use two 100-wide columns; run 3 uses three, so its saved
                        ' two-column widths do not fit.
                        For i As Integer = 1 To If(intRun = 3, 3, 2) : lv.Columns.Add("열" & i, 100) : Next
                        frm.Controls.Add(lv) : frm.Show() : Application.DoEvents()
                        ' Only run 1 changes a width, so the saved base is 200 and 100 rather than
                        ' the default 100 and 100.
                        If intRun = 1 Then lv.Columns(0).Width = 200
                        lv.Width = 625
                        Application.DoEvents()
                        Dim widths = lv.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Width).ToArray
                        ' The saved 200:100 ratio is kept when the list is 625 wide: 400 and 200,
                        ' 600 in all.
                        If intRun = 2 Then Assert.Equal({400, 200}, widths)
                        ' The saved widths are dropped here, so three equal 100 columns scale to
                        ' 200 each, the same 600 total.
                        If intRun = 3 Then Assert.Equal({200, 200, 200}, widths)
                        frm.Close()
                    End Using
                Next
            End Sub)
    End Sub
End Class
