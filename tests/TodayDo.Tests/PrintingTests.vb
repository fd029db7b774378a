Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' 인쇄 클래스들을 이 기계의 프린터 (CUPS 의 cups-pdf, 기본 프린터 PDF) 로 찍고 PDF 의 글자를 읽는다.
''' </summary>
Public Class PrintingTests
    ''' <summary>
    ''' fnPrintedPdf watches this folder for the file a print job produces.
    ''' </summary>
    Private Shared ReadOnly strPdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>
    ''' print 가 찍은 PDF 의 글자 (pdftotext)
    ''' </summary>
    Public Shared Function fnPrintedText(ByVal print As Action) As String
        ' -layout keeps the text columns, and "-" sends the text to standard output. pdftotext
        ' ends each page with a form feed, which the callers count as pages.
        Dim psi As New ProcessStartInfo("pdftotext", "-layout """ & fnPrintedPdf(print) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p = Process.Start(psi)
            ' Reading all output before WaitForExit avoids a hang if the output fills the pipe.
            Dim strText = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return strText
        End Using
    End Function

    ''' <summary>
    ''' print 가 찍은 PDF 파일
    ''' </summary>
    Public Shared Function fnPrintedPdf(ByVal print As Action) As String
        Directory.CreateDirectory(strPdfDir)
        ' Files already in the folder are remembered, so the new PDF is the first one not among
        ' them.
        Dim before = New HashSet(Of String)(Directory.GetFiles(strPdfDir))
        print()
        ' Printing completes through the spooler after Print returns, so the folder is polled
        ' every 300 ms for up to 30 seconds.
        Dim dtEnd = Now.AddSeconds(30)
        Dim strPdf As String = Nothing
        While strPdf Is Nothing AndAlso Now < dtEnd
            Threading.Thread.Sleep(300)
            strPdf = Directory.GetFiles(strPdfDir, "*.pdf").FirstOrDefault(Function(f) Not before.Contains(f))
        End While
        Assert.NotNull(strPdf)
        ' The file can appear before it is fully written, hence the extra wait before it is read.
        Threading.Thread.Sleep(500)
        Return strPdf
    End Function

    ''' <summary>
    ''' 미리보기를 여는 action 을 실행하고, 미리보기에서 인쇄 단추를 누른 것처럼 찍은 뒤 닫는다. 찍힌 PDF 의 쪽수를 돌려준다.
    ''' </summary>
    Private Shared Function fnPrintFromPreview(ByVal action As Action) As Integer
        ' The preview dialog's document is printed directly and the preview is cancelled. The
        ' label dialog is confirmed with its OK button, and any other modal window gets OK.
        Dim strText = fnPrintedText(Sub() fnRunModal(action,
            Function(f)
                If TypeOf f Is PrintPreviewDialog Then
                    Dim doc = CType(f, PrintPreviewDialog).Document
                    ' A PrintDocument's default controller shows a status window.
                    ' StandardPrintController prints without one, so no further modal window
                    ' appears.
                    doc.PrintController = New StandardPrintController
                    doc.Print()
                    Return DialogResult.Cancel
                End If
                If TypeOf f Is frmLabelPrint Then
                    f.BeginInvoke(New MethodInvoker(AddressOf fnCtl(Of Button)(f, "btnOK").PerformClick))
                    Return Nothing
                End If
                Return DialogResult.OK
            End Function))
        Return strText.Count(Function(c) c = ControlChars.FormFeed)
    End Function

    ''' <summary>
    ''' strPdf 의 첫 쪽을 72dpi 로 그렸을 때 왼쪽 sngLeft mm, 위 sngTop mm 부터 오른쪽 sngRight mm, 쪽 아래 끝까지의 어두운 점 수
    ''' </summary>
    Private Shared Function fnDarkPixels(ByVal strPdf As String, ByVal sngLeft As Single, ByVal sngTop As Single, Optional ByVal sngRight As Single = 999) As Integer
        ' Millimetres become 72-dpi pixels as mm / 25.4 * 72; for example, 286 mm is 810.7, which
        ' CInt makes 811. -singlefile writes the page to strPng plus ".png".
        Dim strPng = Path.Combine(Path.GetTempPath, "todaydo-page")
        Process.Start(New ProcessStartInfo("pdftoppm", "-r 72 -f 1 -l 1 -singlefile -png """ & strPdf & """ " & strPng) With {.UseShellExecute = False}).WaitForExit()
        Dim intDark = 0
        Using bmp As New Bitmap(strPng & ".png")
            ' The right bound is clipped to the bitmap, so the default 999 mm means up to the
            ' page's right edge.
            For x As Integer = CInt(sngLeft / 25.4 * 72) To Math.Min(CInt(sngRight / 25.4 * 72), bmp.Width - 1)
                For y As Integer = CInt(sngTop / 25.4 * 72) To bmp.Height - 1
                    ' A pixel with brightness below 0.5 counts as dark.
                    If bmp.GetPixel(x, y).GetBrightness < 0.5 Then intDark += 1
                Next
            Next
        End Using
        Return intDark
    End Function

    Private Shared Function fnList(ByVal intRows As Integer) As ListView
        ' A plain ListView with three columns; each row is a number, a name and a memo.
        Dim lv As New ListView With {.View = View.Details}
        lv.Columns.Add("번호", 60) : lv.Columns.Add("이름", 120) : lv.Columns.Add("메모", 200)
        For i As Integer = 1 To intRows
            lv.Items.Add(i.ToString).SubItems.AddRange({"이름" & i, "메모" & i})
        Next
        Return lv
    End Function

    Private Shared Function fnGrid(ByVal intRows As Integer) As VistaGrid
        ' The same three columns as a grid, bound to a DataTable. Only "이름" is given an explicit
        ' left alignment.
        Dim grid As New VistaGrid With {.AllowUserToAddRows = False}
        grid.fnColumnsAddTextBox("No", "번호", 60)
        grid.fnColumnsAddTextBox("Name", "이름", 120, DataGridViewContentAlignment.MiddleLeft)
        grid.fnColumnsAddTextBox("Memo", "메모", 200)
        Dim dt As New DataTable
        dt.Columns.Add("No") : dt.Columns.Add("Name") : dt.Columns.Add("Memo")
        For i As Integer = 1 To intRows : dt.Rows.Add(i, "이름" & i, "메모" & i) : Next
        grid.DataSource = dt
        Return grid
    End Function

    ''' <summary>
    ''' 미리보기로 한 번 돌린 뒤 (첫 실행) 프린터로 찍어도 (두 번째 실행) 쪽수가 그대로인지 보고 그 쪽수를 돌려준다.
    ''' </summary>
    Private Shared Function fnPagesOnTheSecondRun(ByVal prn As Object, ByVal fnDoc As Func(Of PrintDocument)) As Integer
        ' The first document is rendered only in memory with PreviewPrintController. A second
        ' document from the same printer object then goes to the real printer, and both page
        ' counts must agree.
        Dim preview = fnDoc()
        preview.PrintController = New PreviewPrintController
        preview.Print()
        Dim intPages = CInt(fnField(prn, "intPageCount"))
        ' More than one page is required so that paging itself is tested.
        Assert.True(intPages > 1)
        Assert.Equal(intPages, fnPrintedText(Sub() fnDoc().Print()).Count(Function(c) c = ControlChars.FormFeed))
        ' After the second run the counter must still hold the same count, not a total that grew
        ' across runs.
        Assert.Equal(intPages, CInt(fnField(prn, "intPageCount")))
        Return intPages
    End Function

    <Fact>
    Public Sub ListPrint2CountsItsPagesAgainOnTheSecondRun()
        Dim prn As New DF_LIST_PRINT2("시험", fnList(80), "목록 제목")
        Dim intPages = fnPagesOnTheSecondRun(prn, AddressOf prn.fnGetPrintDocument)
        ' In the recorded draw calls, element 1 is the text, and footers are the texts containing
        ' " / ".
        Dim footers = CType(fnField(prn, "aryFilePrint"), ArrayList).Cast(Of MyCode).Select(Function(m) Convert.ToString(m(1))).Where(Function(t) t.Contains(" / ")).ToList
        ' The last page's footer must read "N / N" with N equal to the page count.
        Assert.Contains(intPages & " / " & intPages, footers)
        ' A page total of 0 must not appear in any footer.
        Assert.DoesNotContain("1 / 0", footers)
        ' 줄 높이가 10mm 여도 줄은 쪽마다 쪽 번호 칸 위에서 끝난다
        prn = New DF_LIST_PRINT2("시험", fnList(80), "목록 제목", psngItemHigh:=10)
        Dim doc = prn.fnGetPrintDocument
        doc.PrintController = New PreviewPrintController
        doc.Print()
        ' In each DrawString record, element 0 is the page and element 4 is the rectangle the text
        ' was drawn in.
        Dim draws = CType(fnField(prn, "aryFilePrint"), ArrayList).Cast(Of MyCode).Where(Function(m) m.fnText = "DrawString").ToList
        For Each footer In draws.Where(Function(m) Convert.ToString(m(1)).Contains(" / "))
            ' Every other text on the same page as a footer must end at or above that footer's
            ' top.
            Assert.All(draws.Where(Function(m) CInt(m(0)) = CInt(footer(0)) AndAlso Not Convert.ToString(m(1)).Contains(" / ")), Sub(m) Assert.InRange(CType(m(4), RectangleF).Bottom, 0, CType(footer(4), RectangleF).Top))
        Next
    End Sub

    <Fact>
    Public Sub GridPrint2CountsItsPagesAgainOnTheSecondRun()
        Using frm As New Form
            Dim grid = fnGrid(80)
            frm.Controls.Add(grid) : frm.Show() : Application.DoEvents()
            Dim prn As New DF_DATAGRID_PRINT2("시험", grid, "목록 제목")
            fnPagesOnTheSecondRun(prn, AddressOf prn.fnGetPrintDocument)
            ' 줄 높이가 10mm 여도 표는 쪽 번호 칸 (위 끝 200mm) 위에서 끝나므로, 표의 왼쪽 선 (15mm) 은 201mm 아래에 없다
            prn = New DF_DATAGRID_PRINT2("시험", grid, "목록 제목", psngItemHigh:=10)
            ' The strip from 14 to 16 mm covers the 15 mm left line. 201 mm starts at pixel row
            ' 570, and 14 to 16 mm is pixel columns 40 to 45.
            Assert.Equal(0, fnDarkPixels(fnPrintedPdf(Sub() prn.fnGetPrintDocument().Print()), 14, 201, 16))
        End Using
    End Sub

    <Fact>
    Public Sub JobRequestListPrintsTwentyRowsAPage()
        Using frm As New frmJobRequestList("TODAYDO", fnSqlConnection(), "AA020crm0001", 1, "1.0.0.0")
            frm.Show() : Application.DoEvents()
            Dim lv = fnCtl(Of ListView)(frm, "lvList")
            ' The list is filled from the database connection, and this test expects between 1 and
            ' 20 rows so that they fit on one page.
            Assert.InRange(lv.Items.Count, 1, 20)
            Assert.Equal(1, fnPrintFromPreview(Sub() fnClick(fnCtl(Of Control)(frm, "btnPrint"))))
            ' 가로 A4 한 장에는 20줄이 들어가므로 25줄은 두 장이 된다
            While lv.Items.Count < 25 : lv.Items.Add(CType(lv.Items(0).Clone, ListViewItem)) : End While
            Assert.Equal(2, fnPrintFromPreview(Sub() fnClick(fnCtl(Of Control)(frm, "btnPrint"))))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LabelSheetDialogRefusesCountsOffTheSheetAndKeepsThePresetChosen()
        ' The label preset and its index are set through the application's settings object. Reset
        ' in Finally puts the defaults back for later tests.
        Dim settings = GetType(DF).Assembly.GetType("RaltaRix.My.MySettings").GetProperty("Default").GetValue(Nothing, Nothing)
        CallByName(settings, "SET_LablePrint_String", CallType.Let, "7,7,40,20,2,2")
        CallByName(settings, "SET_LabelPrint_Index", CallType.Let, 0)
        Try
            Using frm As New frmLabelPrint
                frm.Show() : Application.DoEvents()
                Dim txtWidth = fnCtl(Of VistaBox)(frm, "txtSizeWidth")
                Dim txtX = fnCtl(Of VistaBox)(frm, "txtLocationX")
                ' The third value of the preset string, 40, is what the width box shows.
                Assert.Equal(40, txtWidth.fnMoneyValue)
                Dim cbo = fnCtl(Of ComboBox)(frm, "cboLabel")
                ' 아이라벨 427 은 A4 (210 x 297) 에 2 x 6 장
                cbo.SelectedIndex = 2
                ' 2 x 6 = 12 labels per sheet.
                Assert.Equal(12, fnCtl(Of VistaBox)(frm, "txtCountAll").fnMoneyValue)
                ' 미리보기를 다시 그리면 전의 라벨은 버려진다
                Dim lblOld = fnCtl(Of Panel)(frm, "pnPreview").Controls(0)
                txtX.Text = "6"
                Assert.True(lblOld.IsDisposed)
                ' 크기가 비었거나 시작 X 가 용지 밖이면 확인을 받지 않는다
                For Each change As Action In {Sub() txtWidth.Text = "", Sub() txtX.Text = "300"}
                    ' Selecting another preset and then 2 again reloads valid values, so each
                    ' change introduces only one bad value.
                    cbo.SelectedIndex = 1 : cbo.SelectedIndex = 2
                    change()
                    ' fnAnswerAll returns the messages it answered. Exactly one message, asking to
                    ' check the values, is expected.
                    Assert.Equal({"수치를 확인하세요."}, fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnOK").PerformClick(), DialogResult.OK).ToArray)
                    ' DialogResult stays None, so the dialog was not accepted.
                    Assert.Equal(DialogResult.None, frm.DialogResult)
                Next
                ' Index 3 is the preset that the second dialog must open with.
                cbo.SelectedIndex = 3
                fnCtl(Of Button)(frm, "btnOK").PerformClick()
                Assert.Equal(DialogResult.OK, frm.DialogResult)
            End Using
            Using frm As New frmLabelPrint
                frm.Show() : Application.DoEvents()
                Assert.Equal("아이라벨 429", fnCtl(Of ComboBox)(frm, "cboLabel").Text)
                ' The width of the preset chosen last comes back, not the 40 from the settings
                ' string.
                Assert.Equal(99.8, fnCtl(Of VistaBox)(frm, "txtSizeWidth").fnMoneyValue)
            End Using
        Finally
            CallByName(settings, "Reset", CallType.Method)
        End Try
    End Sub

    <Fact>
    Public Sub GridPrintTaxPaperAndLabelsPrint()
        Using frm As New Form
            ' 새 줄 자리를 빼면 꼭 한 쪽 분량인 25줄은 빈 쪽 없이 한 장이다
            Dim grid = fnGrid(25)
            ' With AllowUserToAddRows, the grid has a 26th new-row line; that line must not push
            ' the print onto a second page.
            grid.AllowUserToAddRows = True
            frm.Controls.Add(grid) : frm.Show() : Application.DoEvents()
            Assert.Equal(1, fnPrintFromPreview(Sub() Call New DF_DATAGRID_PRINT("목록", "2026-12", CStr(Now), True, "", Nothing, grid, 25).sbPrintDocument()))
        End Using
        ' False is passed, and the isTaxPaper field is expected to be False.
        Dim tax As New DF_PRINT_TAXPAPER(False)
        Assert.False(CBool(fnField(tax, "isTaxPaper")))
        Assert.Equal(1, fnPrintFromPreview(AddressOf tax.sbPrintDocument))
        ' Two address labels, each given the same format text and three lines, are expected to fit
        ' on one page.
        Dim labels As New ArrayList From {New MyCode("1,L,N,9:2,L,N,10:1,R,B,11", "135-090", "서울 강남구 삼성동", "홍길동 귀하"), New MyCode("1,L,N,9:2,L,N,10:1,R,B,11", "612-020", "부산 해운대구 우동", "김영희 귀하")}
        Dim dm As New DF_DM_Label(labels)
        Assert.Equal(1, fnPrintFromPreview(AddressOf dm.fnPrintDocument))
    End Sub

    <Fact>
    Public Sub GridPrint2DrawsAMergedCellOnceInsideTheTable()
        Using frm As New Form
            Dim grid = fnGrid(3)
            frm.Controls.Add(grid) : frm.Show() : Application.DoEvents()
            ' 둘째 줄의 메모 칸은 이름 칸에 합쳐진다
            grid.Rows(1).Cells("Memo").Value = vbNullChar
            Dim prn As New DF_DATAGRID_PRINT2("시험", grid, "목록 제목")
            ' 표는 왼쪽 15mm 에서 267mm 폭으로 그려지므로 286mm 부터 오른쪽 끝까지는 비어 있어야 한다
            Assert.Equal(0, fnDarkPixels(fnPrintedPdf(Sub() prn.fnGetPrintDocument().Print()), 286, 0))
            ' 숨은 열은 같은 머리글 ("정보_") 의 칸을 넓히지 않는다
            grid.Rows(1).Cells("Memo").Value = "메모"
            ' Both visible and hidden columns now carry the "정보_" prefix, and the memo column is
            ' hidden.
            grid.Columns("Name").HeaderText = "정보_이름" : grid.Columns("Memo").HeaderText = "정보_메모" : grid.Columns("Memo").Visible = False
            ' With two header rows the group header is drawn. The table must still end before 286
            ' mm, so the hidden column adds no width.
            prn = New DF_DATAGRID_PRINT2("시험", grid, "목록 제목", pintHeaderRowCount:=2)
            Assert.Equal(0, fnDarkPixels(fnPrintedPdf(Sub() prn.fnGetPrintDocument().Print()), 286, 0))
        End Using
    End Sub
End Class
