''' <summary>
''' Prints or previews a DataGridView as ruled A4 table pages, drawing everything in millimetres.
''' The constructors store the title, footer, layout options and grid, then compute the page count,
''' fonts, pens, text formats and the pixel-to-millimetre scale once. sbPrintDocument (preview) and
''' sbPriceDocumnetDirect (straight to the printer) each build a PrintDocument, set origins adjusted
''' for the printer's hard margins, and hook pd_PrintPage. That handler runs once per page and keeps
''' its place in the rows through the shared counters currNo, PageLine and pageCount. After the last
''' page it resets them, so the same instance can render again, as happens when printing from the
''' preview.
''' </summary>
Public Class DF_DATAGRID_PRINT

    '   마스터 필드
    Private Const A4_SIDE_LONG As Integer = 257
    Private Const A4_SIDE_SHORT As Integer = 190

    '   프로퍼티 필드
    Private intListToA4Rate As Single = 1
    Private strTitle As String = ""
    Private strTargetDate As String = ""
    Private strPrintDate As String = ""
    Private bWayWidth As Boolean = True
    Private strHearder As String = ""
    Private strTail As String = ""
    Private imgTail As Image   '  인쇄 오른쪽 하단에 삽입할 이미지 
    Private dgvList As DataGridView
    ''' <summary>
    ''' Read in pd_PrintPage to choose between centring and left-aligning column 0.
    ''' </summary>
    Private blnFristColumnCenterTF As String = ""
    Private blnAgreeTableTF As Boolean = False
    ''' <summary>
    ''' Passed to DF_PRINT.fnPrintAgreeTable only when blnAgreeTableTF is set.
    ''' </summary>
    Private strAtreeTableHeader() As String
    ''' <summary>
    ''' Rows per page. It also fixes the ruled table height, so every page has this many lines even
    ''' when fewer rows are left.
    ''' </summary>
    Private PerLine As Integer = 20
    ''' <summary>
    ''' Line on the current page that the next row takes, from 0 to PerLine - 1. A value of 0 also
    ''' means the column header must be drawn.
    ''' </summary>
    Private PageLine As Integer = 0
    ''' <summary>
    ''' Total page count shown in the footer.
    ''' </summary>
    Private allCount As Integer
    ''' <summary>
    ''' Number of the page being drawn, starting at 1.
    ''' </summary>
    Private pageCount As Integer = 1
    ''' <summary>
    ''' Index of the last printable row, or -1 for an empty grid.
    ''' </summary>
    Private recNo As Integer = 0
    ''' <summary>
    ''' Index of the next row to print. It carries over between pd_PrintPage calls.
    ''' </summary>
    Private currNo As Integer = 0
    ''' <summary>
    ''' Holds the text of the cell or header being drawn. Both loops in pd_PrintPage reuse it.
    ''' </summary>
    Private strText As String = ""

    '   내부 필드
    Private strFormatAgin As New StringFormat
    Private strCenter As New StringFormat
    Private strFar As New StringFormat
    Private strNear As New StringFormat
    Private strAlign As New StringFormat
    ''' <summary>
    ''' Horizontal centre of the table for the title and page number: half the table width plus the
    ''' left origin, giving 128.5 + 20 in landscape or 95 + 10 in portrait.
    ''' </summary>
    Private XYPOS_CENTER As Single = 0
    ''' <summary>
    ''' Left and top origin of the table in millimetres. InintPrint sets nominal values, and the
    ''' print methods then subtract the printer's hard margins.
    ''' </summary>
    Private XYPOS_X As Single = 0
    Private XYPOS_Y As Single = 0
    ''' <summary>
    ''' Sum of visible column widths in pixels; this is the divisor of intListToA4Rate.
    ''' </summary>
    Private intTotalWidth As Integer = 0
    Private fnt_Title As Font
    Private fnt_Header As Font
    Private fnt_Contents As Font
    Private pen_Header As Pen
    Private pen_Line As Pen
    Private pen_Dot As Pen
    ''' <summary>
    ''' Printed height of one row in millimetres.
    ''' </summary>
    Private sngItemHeight As Single = 8
    ''' <summary>
    ''' Printed height of the header band, which may be split into two halves when header rows are
    ''' grouped.
    ''' </summary>
    Private sngItemHeightHearder As Single = 8
    ''' <summary>
    ''' Table height: the header band plus PerLine rows.
    ''' </summary>
    Private sngHeight As Single = 0
    Private sngWidth As Single = 0
    ''' <summary>
    ''' Above 1, header texts split on "_" are drawn as a group caption over sub-captions. At 1,
    ''' each column gets one caption.
    ''' </summary>
    Private intHeaderRowCount As Integer = 1

    ''' <summary>
    ''' Kept private so the class can only be built with a grid and layout settings.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' The shorter constructors fill in defaults down the chain: an empty header text, 8 mm rows,
    ''' header height equal to row height, a left-aligned first column, no agree table and one
    ''' header row.
    ''' </summary>
    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer)
        Me.new(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, TailImage, "", ListItem, intPagePerLine, 8)
    End Sub

    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single)
        Me.new(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, TailImage, "", ListItem, intPagePerLine, snItemHigh)
    End Sub

    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, ByVal strInHeader As String, ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single)
        Me.new(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, TailImage, strInHeader, ListItem, intPagePerLine, snItemHigh, False, snItemHigh)
    End Sub

    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, _
        ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, _
        ByVal strInHeader As String, ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer, _
        ByVal snItemHigh As Single, ByVal FristColumnCenterTF As Boolean, ByVal ItemHighHeader As Single)
        Me.new(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, TailImage, strInHeader, ListItem, intPagePerLine, snItemHigh, FristColumnCenterTF, ItemHighHeader, False, 1)
    End Sub

    ''' <summary>
    ''' Stores every setting, then runs InintPrint, so all layout values depend on the grid as it
    ''' stands at construction time.
    ''' </summary>
    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, _
        ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal TailImage As Image, _
        ByVal strInHeader As String, ByVal ListItem As DataGridView, ByVal intPagePerLine As Integer, _
        ByVal snItemHigh As Single, ByVal FristColumnCenterTF As Boolean, ByVal ItemHighHeader As Single, _
        ByVal AgreeTableTF As Boolean, ByVal pintHeaderRowCount As Integer, ByVal ParamArray AtreeTableHeader() As String)
        strTitle = strInTitle
        strTargetDate = strInTargetDate
        strPrintDate = strInPrintDate
        bWayWidth = bInWayWidth
        strTail = strInTail
        strHearder = strInHeader
        dgvList = ListItem
        PerLine = intPagePerLine
        sngItemHeight = snItemHigh
        blnFristColumnCenterTF = FristColumnCenterTF
        sngItemHeightHearder = ItemHighHeader
        blnAgreeTableTF = AgreeTableTF
        strAtreeTableHeader = AtreeTableHeader
        imgTail = TailImage
        intHeaderRowCount = pintHeaderRowCount
        InintPrint()
    End Sub

    ''' <summary>
    ''' Computes the values that stay fixed for every page: page count, fonts, pens, text formats,
    ''' scale and table geometry. Any failure is rethrown wrapped with this method's tag.
    ''' </summary>
    Private Sub InintPrint()
        Try
            ' The last row index, leaving out a new-row placeholder, which prints nothing.
            recNo = dgvList.Rows.Count - If(dgvList.NewRowIndex >= 0, 2, 1)
            ' Gives the page count from the last row index. For example, 45 rows with PerLine 20
            ' gives recNo 44, then Floor(2.2) + 1 = 3. PerLine must be positive.
            allCount = Math.Floor(recNo / PerLine) + 1  '  전체 페이지 수
            ' Tries the first font families. If creating them throws, it falls back to one family
            ' in regular style, and only if that also fails is the first error rethrown.
            Try
                fnt_Title = New Font("바탕체", 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font("바탕체", 10, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
            Catch ex As Exception
                Try
                    fnt_Title = New Font("돋움체", 20, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Header = New Font("돋움체", 10, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
                Catch ex1 As Exception
                    Throw New Exception("DF_DATAGRID_PRINT:InintPrint:0" + ex.Message + vbCrLf, ex)
                End Try
            End Try

            ' Thicker pen for the outer border; the thin solid pen rules rows and columns.
            pen_Header = New Pen(Color.Black, 0.4)
            pen_Header.DashStyle = Drawing2D.DashStyle.Solid

            pen_Line = New Pen(Color.Black, 0.1)
            pen_Line.DashStyle = Drawing2D.DashStyle.Solid

            pen_Dot = New Pen(Color.Black, 0.1)
            pen_Dot.DashStyle = Drawing2D.DashStyle.Dot

            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center

            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center

            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center

            strFormatAgin.Alignment = StringAlignment.Center
            strFormatAgin.LineAlignment = StringAlignment.Center

            ' Hidden columns are left out so they take no printed width.
            For i As Integer = 0 To dgvList.Columns.Count - 1
                If dgvList.Columns(i).Visible Then
                    intTotalWidth += dgvList.Columns(i).Width
                End If
            Next

            ' Scales the header band by the grid's own header-to-row ratio. For example, a
            ' 44-pixel header over 22-pixel rows with 8 mm rows gives a 16 mm header. Equal
            ' heights keep the given header height, and an empty grid skips this step.
            If dgvList.Rows.Count > 0 Then
                If dgvList.ColumnHeadersHeight = dgvList.Rows(0).Height Then
                Else
                    sngItemHeightHearder = sngItemHeight * dgvList.ColumnHeadersHeight / dgvList.Rows(0).Height
                End If
            End If

            ' Landscape uses the long width and portrait the short one. For example, sngHeight is
            ' 8 mm × 20 rows + 8 mm header = 168 mm.
            If bWayWidth Then
                intListToA4Rate = A4_SIDE_LONG / intTotalWidth
                XYPOS_X = 20
                XYPOS_Y = 25
                XYPOS_CENTER = 128.5 + XYPOS_X
                sngHeight = sngItemHeight * PerLine + sngItemHeightHearder
                sngWidth = A4_SIDE_LONG
            Else
                intListToA4Rate = A4_SIDE_SHORT / intTotalWidth
                XYPOS_X = 10
                XYPOS_Y = 35
                XYPOS_CENTER = 95 + XYPOS_X
                sngHeight = sngItemHeight * PerLine + sngItemHeightHearder
                sngWidth = A4_SIDE_SHORT
            End If
        Catch ex As Exception
            Throw New Exception("DF_DATAGRID_PRINT:InintPrint:2" + ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the document in a maximised preview. The preview renders pages by calling
    ''' pd_PrintPage, and any printing from it reuses the same handler and counters.
    ''' </summary>
    Public Sub sbPrintDocument()
        Dim pd As New System.Drawing.Printing.PrintDocument

        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Dim pPrintDialog As New PrintDialog

        Try
            Dim pPrintPreviewDialog As New PrintPreviewDialog()
            pd.DocumentName = strTitle.Trim()
            pd.DefaultPageSettings.Landscape = bWayWidth

            pPrintPreviewDialog.Document = pd

            ' A missing or unreadable icon file is ignored so the preview still opens.
            Try
                pPrintPreviewDialog.Icon = New Icon(Application.StartupPath + "\icon.ico")
            Catch ex As Exception
            End Try

            ' This must run before ShowDialog, because the preview draws pages using these
            ' origins. They replace the nominal values set in InintPrint.
            If bWayWidth Then
                ' HardMarginX and HardMarginY are in hundredths of an inch, and 0.254 converts them to millimetres
                ' (25 → 6.35 mm). The offset is subtracted because drawing in millimetres starts
                ' at the printable-area corner, not the paper edge.
                XYPOS_X = 20 - (pd.DefaultPageSettings.HardMarginX * 0.254)
                XYPOS_Y = 25 - (pd.DefaultPageSettings.HardMarginY * 0.254)
            Else
                XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginX * 0.254)
                XYPOS_Y = 35 - (pd.DefaultPageSettings.HardMarginY * 0.254)
            End If

            pPrintPreviewDialog.WindowState = FormWindowState.Maximized
            ' The dialog result is not acted on; any printing happens inside the preview window.
            Dim result As DialogResult = pPrintPreviewDialog.ShowDialog()
            If (result = Windows.Forms.DialogResult.OK) Then

            End If
        Catch ex As Exception
            Throw New Exception("DF_DATAGRID_PRINT:sbPrintDocument:1" + ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Prints at once on the default printer, with no dialog.
    ''' </summary>
    Public Sub sbPriceDocumnetDirect()
        sbPriceDocumnetDirect(False)
    End Sub

    ''' <summary>
    ''' With isPrintSettingTF set, the print dialog is shown first and printing runs only on OK.
    ''' Otherwise printing starts immediately.
    ''' </summary>
    Public Sub sbPriceDocumnetDirect(ByVal isPrintSettingTF As Boolean)
        Dim pd As New System.Drawing.Printing.PrintDocument
        pd.DocumentName = strTitle.Trim()
        pd.DefaultPageSettings.Landscape = bWayWidth

        Dim pPrintDialog As New PrintDialog
        Dim printerSettings As New Printing.PrinterSettings

        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Try
            'Show the printer dialog before printing by this flag
            If isPrintSettingTF Then
                ' Margin offsets are taken from the page settings as they stand before the dialog
                ' opens.
                pPrintDialog.Document = pd
                If bWayWidth Then
                    XYPOS_X = 20 - (pd.DefaultPageSettings.HardMarginX * 0.254)
                    XYPOS_Y = 25 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                Else
                    XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginX * 0.254)
                    XYPOS_Y = 35 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                End If

                If pPrintDialog.ShowDialog() = DialogResult.OK Then
                    pd.Print()
                End If
            Else
                If bWayWidth Then
                    XYPOS_X = 20 - (pd.DefaultPageSettings.HardMarginX * 0.254)
                    XYPOS_Y = 25 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                Else
                    XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginX * 0.254)
                    XYPOS_Y = 35 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                End If
                pd.Print()
            End If

        Catch ex As Exception
            Throw New Exception("DF_DATAGRID_PRINT:sbPriceDocumnetDirect:1" + ex.Message + vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page: up to PerLine rows from currNo on, then the column header, ruling and
    ''' footer, and finally tells the print system whether another page follows. It relies on the
    ''' counters left by the previous call, so pages must be requested in order.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim sngBuf As Single
            Dim sngCellWidth As Single
            Dim sngX As Single  '  시작 X 축 위치
            Dim rect As RectangleF
            Dim backBrush, foreBrush As SolidBrush
            Dim objPrint As DF_PRINT

            sngCellWidth = 0
            sngX = 0
            sngBuf = 0
            ' All coordinates below are in millimetres, matching the A4 widths and origins.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter

            ' Stops when the page holds PerLine rows or the last printable row is done. currNo
            ' advances on every pass, PageLine only for drawn rows.
            While PageLine < PerLine And currNo <= recNo
                ' recNo stops before a new-row placeholder, which would take no line on the page.
                If Not dgvList.Rows(currNo).IsNewRow Then
                    ' The title, target date, header text and optional agree table appear only
                    ' above the first row of the first page.
                    If currNo = 0 And PageLine = 0 Then

                        ev.Graphics.DrawString(strTitle, fnt_Title, Brushes.Black, XYPOS_CENTER, XYPOS_Y - 8, strCenter)
                        ev.Graphics.DrawString(strTargetDate, fnt_Header, Brushes.Black, XYPOS_X + sngWidth, XYPOS_Y - 3, strFar)
                        ev.Graphics.DrawString(strHearder, fnt_Header, Brushes.Black, XYPOS_X, XYPOS_Y - 3, strNear)
                        If blnAgreeTableTF Then
                            objPrint = New DF_PRINT(ev)
                            ' Placed at the table's right edge, 28 mm above the table top.
                            objPrint.fnPrintAgreeTable(ev, XYPOS_X + sngWidth, XYPOS_Y - 28, strAtreeTableHeader)
                        End If
                    End If

                    sngBuf = 0
                    sngCellWidth = 0
                    sngX = 0

                    ' New brushes are made for each row; only their colours change per cell.
                    backBrush = New SolidBrush(Color.White)
                    foreBrush = New SolidBrush(Color.Black)

                    For i As Integer = 0 To dgvList.Columns.Count - 1
                        If dgvList.Columns(i).Visible Then
                            sngCellWidth = dgvList.Columns(i).Width * intListToA4Rate

                            Select Case dgvList.Columns(i).CellType.Name
                                Case "DataGridViewTextBoxCell"

                                Case "DataGridViewImageCell"

                            End Select

                            ' Empty cells print as an empty string.
                            If dgvList.Rows(currNo).Cells(i).Value Is Nothing Then
                                strText = ""
                            Else
                                strText = DF.fnFormatEnterRestore(dgvList.Rows(currNo).Cells(i).Value.ToString())
                            End If

                            foreBrush.Color = Color.Black
                            ' The cell's own style colour decides its background.
                            backBrush.Color = dgvList.Rows(currNo).Cells(i).Style.BackColor

                            ' Column index 0 follows the constructor flag rather than the grid
                            ' style.
                            If i = 0 Then
                                If blnFristColumnCenterTF Then
                                    strFormatAgin.Alignment = StringAlignment.Center
                                Else
                                    strFormatAgin.Alignment = StringAlignment.Near
                                End If
                            Else
                                ' Only the horizontal part of the grid alignment is used, so top,
                                ' middle and bottom all print vertically centred. Unset alignments
                                ' print centred.
                                Select Case dgvList.Rows(currNo).Cells(i).InheritedStyle.Alignment
                                    Case DataGridViewContentAlignment.TopCenter, _
                                            DataGridViewContentAlignment.MiddleCenter, _
                                             DataGridViewContentAlignment.BottomCenter
                                        strFormatAgin.Alignment = StringAlignment.Center
                                    Case DataGridViewContentAlignment.TopRight, _
                                            DataGridViewContentAlignment.MiddleRight, _
                                             DataGridViewContentAlignment.BottomRight
                                        strFormatAgin.Alignment = StringAlignment.Far
                                    Case DataGridViewContentAlignment.TopLeft, _
                                            DataGridViewContentAlignment.MiddleLeft, _
                                             DataGridViewContentAlignment.BottomLeft
                                        strFormatAgin.Alignment = StringAlignment.Near
                                    Case Else
                                        strFormatAgin.Alignment = StringAlignment.Center
                                End Select
                            End If

                            ' Zero-width columns draw nothing and take no space.
                            If sngCellWidth > 0 Then
                                ' The row's top is the origin plus the header band plus PageLine
                                ' rows. For example, origin 25, header 8, 8 mm rows and PageLine 3
                                ' give 25 + 8 + 24 = 57 mm.
                                rect = New RectangleF(XYPOS_X + sngX, XYPOS_Y + ((PageLine * sngItemHeight) + sngItemHeightHearder), sngCellWidth, sngItemHeight)
                                ' White needs no fill. Other colours are inset 0.1 mm on each side
                                ' so the rule lines stay visible.
                                If Not backBrush.Color.ToArgb() = Color.White.ToArgb() Then
                                    ev.Graphics.FillRectangle(backBrush, rect.X + 0.1F, rect.Y + 0.1F, rect.Width - 0.2F, rect.Height - 0.2F)
                                End If


                                '  해당 Index의 셀 타입으로 구분한다.
                                Select Case dgvList.Columns(i).CellType.Name
                                    Case "DataGridViewTextBoxCell"
                                        ' Text with line breaks always prints at 8 points;
                                        ' single-line text shrinks to fit.
                                        If InStr(strText, vbCrLf) > 0 Then
                                            ev.Graphics.DrawString(strText, New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point), foreBrush, rect, strFormatAgin)
                                        Else
                                            ' Picks the font size by comparing the cell width in
                                            ' millimetres with the text's byte count. A 10-byte
                                            ' text gets 8 points in a 30 mm cell (above 17) and 7
                                            ' points in a 15 mm cell (above 12), and in a 10 mm
                                            ' cell it gets 6 points.
                                            If sngCellWidth > Text.Encoding.Default.GetByteCount(strText) * 1.7 Then
                                                ev.Graphics.DrawString(strText, New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point), foreBrush, rect, strFormatAgin)
                                            ElseIf sngCellWidth > Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                                                ev.Graphics.DrawString(strText, New Font("돋움체", 7, FontStyle.Regular, GraphicsUnit.Point), foreBrush, rect, strFormatAgin)
                                            Else
                                                ev.Graphics.DrawString(strText, New Font("돋움체", 6, FontStyle.Regular, GraphicsUnit.Point), foreBrush, rect, strFormatAgin)
                                            End If
                                        End If
                                    Case "DataGridViewImageCell"
                                        If Not dgvList.Rows(currNo).Cells(i).Value Is Nothing Then
                                            ' Images are drawn at their own size, 2 mm in from the
                                            ' cell's top-left corner.
                                            ev.Graphics.DrawImage(CType(dgvList.Rows(currNo).Cells(i).Value, Image), rect.X + 2, rect.Y + 2)
                                        End If
                                End Select

                                ' The next column starts where this one ends.
                                sngX += sngCellWidth
                            End If
                        End If
                    Next

                    'Print Column Header
                    If PageLine = 0 Then

                        ' Runs once per page, on its first row. strSubject tracks the group
                        ' caption already drawn, and sngWidthSum holds the width of the current
                        ' group.
                        Dim strSubject As String = ""
                        Dim sngWidthSum As Single = 0
                        Dim ForeignStr As String = ""

                        sngCellWidth = 0
                        sngX = 0

                        For i As Integer = 0 To dgvList.Columns.Count - 1
                            ' Width and text are read for every column, but only visible columns
                            ' are drawn.
                            sngCellWidth = dgvList.Columns(i).Width * intListToA4Rate
                            strText = dgvList.Columns(i).HeaderText

                            If dgvList.Columns(i).Visible Then

                                'Header Text 가 2줄 이상인가
                                If intHeaderRowCount > 1 Then
                                    ' A header without "_" is a single column and gets the full
                                    ' band height.
                                    If strText.Split("_").Length = 1 Then
                                        sngWidthSum = sngCellWidth
                                    Else
                                        ' A new prefix starts a group, and the following columns
                                        ' sharing that prefix are summed to give the caption
                                        ' width. Later columns in the same group skip this step
                                        ' and keep the summed width, so they are placed in the
                                        ' lower half below.
                                        If strSubject <> strText.Split("_")(0) Then

                                            'Get Subject, Initialize Width
                                            strSubject = strText.Split("_")(0)
                                            sngWidthSum = sngCellWidth

                                            'Get Upper Column Width Sum
                                            For j As Integer = i + 1 To dgvList.Columns.Count - 1
                                                ' The scan stops at the first column with a
                                                ' different prefix, so only adjacent columns form a
                                                ' group.
                                                If strSubject <> dgvList.Columns(j).HeaderText.Split("_")(0) Then
                                                    Exit For
                                                Else
                                                    sngWidthSum += dgvList.Columns(j).Width * intListToA4Rate
                                                End If
                                            Next

                                            ' A group of only one column draws no caption and
                                            ' prints full height, like a plain column.
                                            If sngCellWidth <> sngWidthSum Then
                                                ' The caption spans the group in the upper half of
                                                ' the header band. For example, "A_x" and "A_y" at
                                                ' 50 mm each give "A" over 100 mm.
                                                rect = New RectangleF(XYPOS_X + sngX, XYPOS_Y, sngWidthSum, sngItemHeightHearder / 2)
                                                If sngWidthSum > 0 Then
                                                    ' The caption shrinks by 2 points when the group
                                                    ' width is not above twice its byte count.
                                                    If sngWidthSum > Text.Encoding.Default.GetByteCount(strSubject) * 2 Then
                                                        ev.Graphics.DrawString(strSubject, fnt_Header, Brushes.Black, rect, strCenter)
                                                    Else
                                                        ev.Graphics.DrawString(strSubject, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rect, strCenter)
                                                    End If
                                                    ' Draws the caption's left edge and a rule under it
                                                    ' that separates it from the sub-captions.
                                                    ev.Graphics.DrawLine(pen_Line, XYPOS_X + sngX, XYPOS_Y, XYPOS_X + sngX, XYPOS_Y + rect.Height)
                                                    ev.Graphics.DrawLine(pen_Line, rect.X, rect.Y + rect.Height, rect.X + rect.Width, rect.Y + rect.Height)
                                                End If
                                            End If
                                        End If
                                    End If

                                    'Print Single Unit Header
                                    If sngCellWidth = sngWidthSum Then
                                        ' Plain or one-column headers fill the whole band; grouped
                                        ' columns take its lower half.
                                        rect = New RectangleF(XYPOS_X + sngX, XYPOS_Y, sngCellWidth, sngItemHeightHearder)
                                    Else
                                        rect = New RectangleF(XYPOS_X + sngX, XYPOS_Y + sngItemHeightHearder / 2, sngCellWidth, sngItemHeightHearder / 2)
                                    End If

                                    If sngCellWidth > 0 Then
                                        ' Only the text after the last "_" is printed under a
                                        ' group caption.
                                        strText = strText.Split("_")(strText.Split("_").Length - 1)
                                        ' In this mode the larger font needs a width above four
                                        ' times the byte count; otherwise the text prints 2 points
                                        ' smaller.
                                        If sngCellWidth > Text.Encoding.Default.GetByteCount(strText) * 4 Then
                                            ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rect, strCenter)
                                        Else
                                            ev.Graphics.DrawString(strText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rect, strCenter)
                                        End If
                                        ' The column's left rule runs from its caption down to the
                                        ' table bottom. Two close rules 0.4 mm apart mark the
                                        ' bottom of the header.
                                        ev.Graphics.DrawLine(pen_Line, XYPOS_X + sngX, rect.Y, XYPOS_X + sngX, XYPOS_Y + sngHeight)
                                        ev.Graphics.DrawLine(pen_Line, rect.X, rect.Y + rect.Height - 0.4F, rect.X + rect.Width, rect.Y + rect.Height - 0.4F)
                                        ev.Graphics.DrawLine(pen_Line, rect.X, rect.Y + rect.Height, rect.X + rect.Width, rect.Y + rect.Height)
                                    End If
                                    sngX += sngCellWidth
                                Else
                                    ' Single-row headers use the full band height, set 0.5 mm
                                    ' lower. The whole header text is printed, including any "_".
                                    rect = New RectangleF(XYPOS_X + sngX, XYPOS_Y + 0.5, sngCellWidth, sngItemHeightHearder)
                                    If sngCellWidth > 0 Then
                                        sngBuf = 0
                                        ForeignStr = dgvList.Columns(i).HeaderText
                                        If sngCellWidth > Text.Encoding.Default.GetByteCount(ForeignStr) * 2 Then
                                            ev.Graphics.DrawString(ForeignStr, fnt_Header, Brushes.Black, rect, strCenter)
                                        Else
                                            ' Narrow columns get a header 3 points smaller, in
                                            ' regular style.
                                            ev.Graphics.DrawString(ForeignStr, New Font(fnt_Header.FontFamily, fnt_Header.Size - 3, FontStyle.Regular), Brushes.Black, rect, strCenter)
                                        End If
                                        ev.Graphics.DrawLine(pen_Line, XYPOS_X + sngX, XYPOS_Y, XYPOS_X + sngX, XYPOS_Y + sngHeight)

                                        sngX += sngCellWidth
                                    End If
                                End If
                            End If
                        Next

                        sngBuf = 0
                        ' Draws a double rule 0.5 mm apart at the bottom of the header band, then
                        ' PerLine - 1 row rules. Every line is ruled, even on a last page with
                        ' fewer rows.
                        ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngBuf + sngItemHeightHearder - 0.5F, XYPOS_X + sngWidth, XYPOS_Y + sngBuf + sngItemHeightHearder - 0.5F)
                        sngBuf += sngItemHeightHearder

                        ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngBuf, XYPOS_X + sngWidth, XYPOS_Y + sngBuf)
                        For i As Integer = 1 To PerLine - 1
                            sngBuf += sngItemHeight
                            ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngBuf, XYPOS_X + sngWidth, XYPOS_Y + sngBuf)
                        Next

                        ' Draws the outer border with the thicker pen, then the footer 3 mm below
                        ' the table: page number centred, print date at the left, tail text at the
                        ' right.
                        ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y, sngWidth, sngHeight)
                        ev.Graphics.DrawString(pageCount & " / " & allCount, fnt_Contents, Brushes.Black, XYPOS_CENTER, XYPOS_Y + sngHeight + 3, strCenter)
                        '  Tail 부분에 이미지 삽입
                        If Not imgTail Is Nothing Then
                            ' The tail image fills a 10 × 5 mm box ending 8 mm from the table's
                            ' right edge.
                            rect = New RectangleF(XYPOS_X + sngWidth - 18, XYPOS_Y + sngHeight + 0.5, 10, 5)
                            ev.Graphics.DrawImage(imgTail, rect)
                        End If
                        ev.Graphics.DrawString(strTail, fnt_Contents, Brushes.Black, XYPOS_X + sngWidth, XYPOS_Y + sngHeight + 3, strFar)
                        ev.Graphics.DrawString(strPrintDate, fnt_Contents, Brushes.Black, XYPOS_X, XYPOS_Y + sngHeight + 3, strNear)
                    End If
                    ' Counted only for rows actually drawn.
                    PageLine += 1
                End If
                currNo += 1
            End While

            If currNo <= recNo Then
                pageCount += 1
                PageLine = 0
                ev.HasMorePages = True
            Else
                ' On the last page, the counters reset and the page count is recomputed from the
                ' grid's current rows, so a later rendering, such as printing from the preview,
                ' starts again from the first row. An empty grid gives recNo -1 and allCount 0, so
                ' its single page has no rows or header.
                ev.HasMorePages = False
                allCount = 0
                PageLine = 0
                pageCount = 1
                currNo = 0
                recNo = dgvList.Rows.Count - If(dgvList.NewRowIndex >= 0, 2, 1)
                allCount = Math.Floor(recNo / PerLine) + 1 '  전체 페이지 수
            End If
        Catch ex As Exception
            ' Wraps any drawing error with this method's tag.
            Throw New Exception("DF_DATAGRID_PRINT:RealPrint:1" + ex.Message + vbCrLf, ex)
        End Try
    End Sub
End Class
