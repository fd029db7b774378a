''' <summary>
''' Prints the visible columns and rows of a VistaGrid as a ruled table on A4 paper, with all
''' measurements in millimetres. The constructor stores the captions and layout options and calls
''' InintPrint, which measures the title block, builds the fonts, pens and string formats, turns the
''' summed printable column widths into a scale factor and estimates the page count.
''' fnPrintDocument, fnPriceDocumnetDirect and fnGetPrintDocument each create a PrintDocument wired
''' to pd_PrintPage, and the first two also shift the origin by the printer's hard margins.
''' pd_PrintPage draws one page per call and carries intLineCurrent and intPageCurrent between
''' calls. After the last page it resets them, so the same instance can print again.
''' </summary>
Public Class DF_DATAGRID_PRINT2
    ''' <summary>
    ''' Printable A4 area in millimetres: 267 along the long side and 190 along the short side.
    ''' bInWayWidth decides which side is the table width and which is the page depth.
    ''' </summary>
    Private Const A4_SIDE_LONG As Integer = 267
    Private Const A4_SIDE_SHORT As Integer = 190

    Private strMeText As String
    Private dgvList As VistaGrid

    Private strTitle As String
    Private strTitleUnder As String
    Private strTitleLeft As String
    Private strTitleCenter As String
    Private strTitleRight As String


    ''' <summary>
    ''' True selects landscape, where the table spans 267 mm and rows run 190 mm deep; False swaps
    ''' the two.
    ''' </summary>
    Private bInWayWidth As Boolean
    Private strTailLeft As String
    Private strTailCenter As String
    Private strTailRight As String

    ''' <summary>
    ''' Heights in millimetres of one data row and of the whole header band; the header band is
    ''' shared out evenly among the header text levels.
    ''' </summary>
    Private sngItemHigh As Single
    Private sngItemHighHeader As Single
    Private blnFristColumnCenterTF As Boolean

    ''' <summary>
    ''' Set only when strAgreeTableHeader is non-empty; its comma-separated parts are handed to
    ''' DF_PRINT on the first page.
    ''' </summary>
    Private blnAgreeTableTF As Boolean
    Private strAgreeTableHeader As String

    ''' <summary>
    ''' Millimetres per grid pixel: the table width divided by the summed width of the printable
    ''' columns. Example: columns totalling 890 pixels in landscape give 267 / 890 = 0.3 mm per
    ''' pixel.
    ''' </summary>
    Private intListToA4Rate As Single
    Private intPageCount As Integer
    Private intPageCurrent As Integer

    ''' <summary>
    ''' intLineAll is the index of the last grid row; intLineCurrent is the next row to print and
    ''' keeps its value across PrintPage calls.
    ''' </summary>
    Private intLineAll As Integer
    Private intLineCurrent As Integer
    ''' <summary>
    ''' Height of the first-page title block as measured in InintPrint; the first page's table frame
    ''' starts this far below the top margin.
    ''' </summary>
    Private sngTmepTitleHeight As Single
    Private sngPosY As Single

    Dim fnt_Title As Font
    Dim fnt_Header As Font
    Dim fnt_Contents As Font
    Dim pen_Header As Pen
    Dim pen_Line As Pen
    Dim pen_Dot As Pen
    Dim strFormatAgin As New StringFormat
    Dim strCenter As New StringFormat
    Dim strFar As New StringFormat
    Dim strNear As New StringFormat
    Dim strAlign As New StringFormat
    ''' <summary>
    ''' Page origin and table centre in millimetres; fnPrintDocument and fnPriceDocumnetDirect
    ''' overwrite XYPOS_X and XYPOS_Y with values corrected for the hard margin.
    ''' </summary>
    Dim XYPOS_CENTER As Single
    Dim XYPOS_X As Single
    Dim XYPOS_Y As Single
    Dim intTotalWidth As Integer
    ''' <summary>
    ''' Drawable depth below the top margin: 190 mm in landscape and 267 mm in portrait.
    ''' </summary>
    Dim sngEndHeight As Single
    Dim sngTableWidth As Single
    Dim strText As String = ""
    ''' <summary>
    ''' Number of header text levels; each header caption is split on underscores, one piece per
    ''' level.
    ''' </summary>
    Private intHeaderRowCount As Integer = 1


    Public Sub New(ByVal pstrMeText As String, ByVal plvList As VistaGrid, Optional ByVal pstrTitle As String = "", _
            Optional ByVal pstrTitleUnder As String = "", _
         Optional ByVal pstrTitleLeft As String = "", Optional ByVal pstrTitleCenter As String = "", Optional ByVal pstrTitleRight As String = "", _
           Optional ByVal pbInWayWidth As Boolean = True, Optional ByVal pstrTailLeft As String = "", Optional ByVal pstrTailCenter As String = "", Optional ByVal pstrTailRight As String = "", _
            Optional ByVal psngItemHigh As Single = 6, Optional ByVal psngItemHighHeader As Single = 7, _
             Optional ByVal pblnFristColumnCenterTF As Boolean = True, Optional ByVal pstrAgreeTableHeader As String = "", Optional ByVal pintHeaderRowCount As Integer = 1)
        Me.strMeText = pstrMeText
        dgvList = plvList
        strTitle = pstrTitle

        strTitleUnder = pstrTitleUnder

        strTitleLeft = pstrTitleLeft
        strTitleCenter = pstrTitleCenter
        strTitleRight = pstrTitleRight


        bInWayWidth = pbInWayWidth
        strTailLeft = pstrTailLeft
        strTailCenter = pstrTailCenter
        strTailRight = pstrTailRight


        sngItemHigh = psngItemHigh
        sngItemHighHeader = psngItemHighHeader
        blnFristColumnCenterTF = pblnFristColumnCenterTF


        ' Any non-empty header list turns the agree table on; an empty string leaves it off.
        blnAgreeTableTF = (pstrAgreeTableHeader.Length > 0)
        strAgreeTableHeader = pstrAgreeTableHeader
        intHeaderRowCount = pintHeaderRowCount
        ' Layout must be computed here, because the print methods and fnGetPageCount all read its
        ' results.
        Call Me.InintPrint()
    End Sub

    Private Sub InintPrint()
        Try

            ' The last index is Rows.Count - 1, so an empty grid gives -1 and the PrintPage loop
            ' draws no rows.
            intLineAll = dgvList.Rows.Count - 1

            ' Matches the heights pd_PrintPage adds on page one: 8 mm for the title, 4 mm for the
            ' subtitle and 5 mm per line of the tallest of the three captions. Example: a title,
            ' no subtitle and a two-line left caption give 8 + 10 = 18 mm.
            If Me.strTitle.Length > 0 Then sngTmepTitleHeight += 8
            If Me.strTitleUnder.Length > 0 Then sngTmepTitleHeight += 4
            If Me.strTitleLeft.Length > 0 Or Me.strTitleCenter.Length > 0 Or Me.strTitleRight.Length > 0 Then
                Dim inttltLtmp As Integer = 1
                ' Takes the largest line count among the three captions; an empty caption still
                ' splits into one piece and counts as one line.
                If Me.strTitleLeft.Split(vbNewLine).Length > Me.strTitleCenter.Split(vbNewLine).Length Then
                    inttltLtmp = Me.strTitleLeft.Split(vbNewLine).Length
                Else
                    inttltLtmp = Me.strTitleCenter.Split(vbNewLine).Length
                End If
                If inttltLtmp < Me.strTitleRight.Split(vbNewLine).Length Then inttltLtmp = Me.strTitleRight.Split(vbNewLine).Length
                sngTmepTitleHeight += inttltLtmp * 5

            End If

            ' If the grid's font family cannot be made bold, the fonts are built again in regular
            ' style; a second failure is rethrown wrapping the first exception.
            Try
                fnt_Title = New Font(dgvList.Font.FontFamily, 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font(dgvList.Font.FontFamily, 9, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents = New Font(dgvList.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
            Catch ex As Exception
                Try
                    fnt_Title = New Font(dgvList.Font.FontFamily, 20, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Header = New Font(dgvList.Font.FontFamily, 9, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Contents = New Font(dgvList.Font.FontFamily, 8, FontStyle.Regular, GraphicsUnit.Point)
                Catch exFont As Exception
                    Throw New Exception("DF_LIST_PRINT2:InintPrint:0" & ex.Message & vbNewLine, ex)
                End Try
            End Try
            ' Pen widths are in millimetres, because PrintPage switches the page unit. The 0.4 mm
            ' pen draws the outer frame and the 0.1 mm pens rule the cells.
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
            ' strFormatAgin is shared, and its horizontal alignment is rewritten for every data
            ' cell.
            strFormatAgin.Alignment = StringAlignment.Center
            strFormatAgin.LineAlignment = StringAlignment.Center
            ' Only visible columns not named SelectTF are printed. Every width loop in this class
            ' uses the same test, so this sum matches the widths that are drawn.
            For i As Integer = 0 To dgvList.Columns.Count - 1
                If dgvList.Columns(i).Visible = True And Not dgvList.Columns(i).Name = "SelectTF" Then
                    intTotalWidth = intTotalWidth + dgvList.Columns(i).Width
                End If
            Next

            ' Landscape places the table 15 mm from the left and 10 mm from the top; portrait uses
            ' 10 mm and 15 mm.
            If bInWayWidth = True Then
                intListToA4Rate = (A4_SIDE_LONG / intTotalWidth)
                XYPOS_X = 15
                XYPOS_Y = 10
                XYPOS_CENTER = 267 / 2 + XYPOS_X
                sngEndHeight = 190
                sngTableWidth = 267
                ' Estimate: total row height plus the title block, divided by the page depth less
                ' one header band, rounded down, plus one. Example: 100 rows of 6 mm with an 18 mm
                ' title in landscape give Int(618 / 183) + 1 = 4. pd_PrintPage fills pages by its
                ' own test, and the footer shows this figure.
                intPageCount = Int((dgvList.Rows.Count * sngItemHigh + sngTmepTitleHeight) / (A4_SIDE_SHORT - sngItemHighHeader)) + 1
            Else
                intListToA4Rate = (A4_SIDE_SHORT / intTotalWidth)
                XYPOS_X = 10
                XYPOS_Y = 15
                XYPOS_CENTER = 190 / 2 + XYPOS_X
                sngEndHeight = 267
                sngTableWidth = 190
                intPageCount = Int((dgvList.Rows.Count * sngItemHigh + sngTmepTitleHeight) / (A4_SIDE_LONG - sngItemHighHeader)) + 1
            End If
            intPageCurrent = 1
            sngPosY = XYPOS_Y
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:InintPrint:2" & ex.Message & vbNewLine, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Shows a maximised print preview. Printing from the preview runs pd_PrintPage again, which
    ''' works because the counters are reset after the last page.
    ''' </summary>
    Public Sub fnPrintDocument()
        Dim pd As New Printing.PrintDocument()
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Dim pDialog As PrintDialog
        pDialog = New PrintDialog()
        Try
            Dim ppv As New PrintPreviewDialog()
            pd.DocumentName = Me.strTitle.Trim
            ' Orientation must match bInWayWidth, because the layout assumes the table width lies
            ' along the matching side of the paper.
            pd.DefaultPageSettings.Landscape = bInWayWidth
            ppv.Document = pd
            Try
                ' A missing or unreadable icon file is ignored, and the preview keeps its default
                ' icon.
                ppv.Icon = New Drawing.Icon(Application.StartupPath & "\icon.ico")
            Catch ex As Exception

            End Try
            If bInWayWidth = True Then
                ' HardMarginX and HardMarginY are in hundredths of an inch, and multiplying by 0.254 gives
                ' millimetres (25 gives 6.35 mm). The PrintPage origin sits at the hard margin, so
                ' subtracting it keeps the table at a fixed distance from the paper edge. This
                ' must run before the preview or Print, because pd_PrintPage reads XYPOS_X and
                ' XYPOS_Y.
                XYPOS_X = 15 - pd.DefaultPageSettings.HardMarginX * 0.254
                XYPOS_Y = 10 - pd.DefaultPageSettings.HardMarginY * 0.254
            Else
                XYPOS_X = 10 - pd.DefaultPageSettings.HardMarginX * 0.254
                XYPOS_Y = 15 - pd.DefaultPageSettings.HardMarginY * 0.254
            End If
            ppv.WindowState = FormWindowState.Maximized
            Dim drRes As DialogResult = ppv.ShowDialog()
            If drRes = DialogResult.OK Then
            End If
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:fnPrintDocument:0" & ex.Message & vbNewLine, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Prints straight to the default printer without showing a dialog.
    ''' </summary>
    Public Sub fnPriceDocumnetDirect()
        fnPriceDocumnetDirect(False)
    End Sub

    ''' <summary>
    ''' When isPrintSettingTF is True, the printer dialog is shown and the document prints only on
    ''' OK; otherwise it prints at once. Both branches apply the same hard-margin offset to the
    ''' origin first.
    ''' </summary>
    Public Sub fnPriceDocumnetDirect(ByVal isPrintSettingTF As Boolean)
        Dim pd As New Printing.PrintDocument()
        pd.DocumentName = Me.strTitle.Trim
        pd.DefaultPageSettings.Landscape = bInWayWidth
        Dim pDialog As New PrintDialog()
        Dim objPrinter As New Printing.PrinterSettings

        AddHandler pd.PrintPage, AddressOf pd_PrintPage

        Try
            If isPrintSettingTF = True Then
                If bInWayWidth = True Then
                    XYPOS_X = 15 - pd.DefaultPageSettings.HardMarginX * 0.254
                    XYPOS_Y = 10 - pd.DefaultPageSettings.HardMarginY * 0.254
                Else
                    XYPOS_X = 10 - pd.DefaultPageSettings.HardMarginX * 0.254
                    XYPOS_Y = 15 - pd.DefaultPageSettings.HardMarginY * 0.254
                End If

                pDialog.Document = pd
                If pDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    pd.Print()
                End If
            Else
                If bInWayWidth = True Then
                    XYPOS_X = 15 - pd.DefaultPageSettings.HardMarginX * 0.254
                    XYPOS_Y = 10 - pd.DefaultPageSettings.HardMarginY * 0.254
                Else
                    XYPOS_X = 10 - pd.DefaultPageSettings.HardMarginX * 0.254
                    XYPOS_Y = 15 - pd.DefaultPageSettings.HardMarginY * 0.254
                End If

                pd.Print()
            End If
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:sbPriceDocumnetDirect:0" & ex.Message & vbNewLine, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Returns a configured document without touching XYPOS_X and XYPOS_Y. Its pages therefore use
    ''' the origin set by InintPrint, or the values a previous print call left behind. The caller
    ''' decides how to print or preview it.
    ''' </summary>
    Public Function fnGetPrintDocument() As Printing.PrintDocument

        Dim pd As New Printing.PrintDocument()
        pd.DocumentName = Me.strTitle.Trim
        pd.DefaultPageSettings.Landscape = bInWayWidth
        Dim pDialog As New PrintDialog()
        Dim objPrinter As New Printing.PrinterSettings


        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Return pd
    End Function

    ''' <summary>
    ''' The estimated page count computed in InintPrint.
    ''' </summary>
    Public ReadOnly Property fnGetPageCount() As Integer
        Get
            Return intPageCount
        End Get
    End Property

    ''' <summary>
    ''' Draws one page: the first-page titles, the header band, then rows until the page is full,
    ''' then the frame, the page number and the footers. It sets HasMorePages according to whether
    ''' rows remain.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim rectPosition As System.Drawing.RectangleF
        Dim sngColumnWidth As Single
        Dim sngColumnX As Single
        Dim blnPageCategory As Boolean
        Dim intHeaderIndex As Integer
        Dim sngHeaderWidth As Single
        Dim strHeader As String
        Dim i As Integer
        Dim sbrsldBackground As System.Drawing.SolidBrush
        Dim sbrsldForecolor As System.Drawing.SolidBrush


        Try
            sngColumnWidth = 0
            sngColumnX = 0
            blnPageCategory = True
            ' Every page, the first too, starts at the top margin as shifted for the printer.
            sngPosY = XYPOS_Y
            ' All coordinates below are in millimetres, matching the constants and the pen widths.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter
            ' Rows keep being added while the next row ends above the footer, at sngEndHeight
            ' below the top margin, and stop after the last grid row.
            While sngPosY + sngItemHigh <= XYPOS_Y + sngEndHeight And Me.intLineCurrent <= intLineAll

                ' The title block and the agree table appear only above the first row of the first
                ' page.
                If intLineCurrent = 0 And intPageCurrent = 1 Then
                    If blnAgreeTableTF = True Then
                        ' DF_PRINT draws the agree table anchored at the table's right edge, at
                        ' the current height.
                        Call New DF_PRINT(ev).fnPrintAgreeTable(ev, XYPOS_X + Me.sngTableWidth, sngPosY, Me.strAgreeTableHeader.Split(","))
                    End If
                    If Me.strTitle.Length > 0 Then '제목
                        rectPosition = New System.Drawing.RectangleF(XYPOS_X, sngPosY, sngTableWidth, 8)
                        ev.Graphics.DrawString(strTitle, fnt_Title, Drawing.Brushes.Black, rectPosition, strCenter)
                        sngPosY += 8
                    End If

                    If Me.strTitleUnder.Length > 0 Then '제목 하단
                        rectPosition = New System.Drawing.RectangleF(XYPOS_X, sngPosY, sngTableWidth, 4)
                        ev.Graphics.DrawString(strTitleUnder, fnt_Contents, Drawing.Brushes.Black, rectPosition, strCenter)
                        sngPosY += 4
                    End If


                    ' Uses the same height rule as InintPrint, so sngTmepTitleHeight matches what
                    ' is drawn here. The three captions share one rectangle and differ only in
                    ' alignment.
                    If Me.strTitleLeft.Length > 0 Or strTitleCenter.Length > 0 Or strTitleRight.Length > 0 Then
                        Dim inttltLtmp As Integer = 1
                        If Me.strTitleLeft.Split(vbNewLine).Length > Me.strTitleCenter.Split(vbNewLine).Length Then
                            inttltLtmp = Me.strTitleLeft.Split(vbNewLine).Length
                        Else
                            inttltLtmp = Me.strTitleCenter.Split(vbNewLine).Length
                        End If
                        If inttltLtmp < Me.strTitleRight.Split(vbNewLine).Length Then inttltLtmp = Me.strTitleRight.Split(vbNewLine).Length
                        rectPosition = New System.Drawing.RectangleF(XYPOS_X, sngPosY, sngTableWidth, inttltLtmp * 5)
                        ev.Graphics.DrawString(strTitleLeft, fnt_Header, Drawing.Brushes.Black, rectPosition, strNear)
                        ev.Graphics.DrawString(strTitleCenter, fnt_Header, Drawing.Brushes.Black, rectPosition, strCenter)
                        ev.Graphics.DrawString(strTitleRight, fnt_Header, Drawing.Brushes.Black, rectPosition, strFar)
                        sngPosY += inttltLtmp * 5
                    End If

                End If

                ' blnPageCategory is True only on the first pass of the loop, so the header band
                ' is drawn once at the top of each page.
                If blnPageCategory = True Then '제목
                    strHeader = ""
                    sngHeaderWidth = 0
                    intHeaderIndex = 1
                    blnPageCategory = False
                    sngColumnWidth = 0
                    sngColumnX = 0
                    ' Level m draws the m-th underscore piece of each header, merging adjacent
                    ' printed columns whose piece at that level is equal. Example: headers
                    ' Sales_Qty and Sales_Amt give one Sales cell spanning both at level 0, and
                    ' separate Qty and Amt cells at level 1.
                    For m As Integer = 0 To intHeaderRowCount - 1
                        sngColumnX = 0
                        sngColumnWidth = 0
                        sngHeaderWidth = 0
                        For j As Integer = 0 To dgvList.Columns.Count - 1
                            If dgvList.Columns(j).Visible = True And Not dgvList.Columns(j).Name = "SelectTF" Then
                                sngColumnWidth = dgvList.Columns(j).Width * intListToA4Rate
                                strText = dgvList.Columns(j).HeaderText
                                ' The band height is divided by this column's piece count. A
                                ' two-piece header gets two rows of half the band each, while a
                                ' one-piece header fills the whole band at level 0.
                                intHeaderIndex = strText.Split("_").Length
                                If strText.Split("_").Length > m Then

                                    strHeader = strText.Split("_")(m)
                                    sngHeaderWidth = sngColumnWidth

                                    ' Advancing j inside this loop makes the outer loop skip the
                                    ' columns absorbed into the merged cell.
                                    For k As Integer = j + 1 To dgvList.Columns.Count - 1
                                        ' Columns that are not printed are passed over, neither
                                        ' widening the cell nor ending the run.
                                        If dgvList.Columns(k).Visible = True And Not dgvList.Columns(k).Name = "SelectTF" Then
                                            If dgvList.Columns(k).HeaderText.Split("_").Length <= m OrElse strHeader <> dgvList.Columns(k).HeaderText.Split("_")(m) Then
                                                Exit For
                                            End If
                                            sngHeaderWidth = sngHeaderWidth + dgvList.Columns(k).Width * intListToA4Rate
                                        End If
                                        j = j + 1
                                    Next

                                    If sngHeaderWidth > 0 Then
                                        rectPosition = New System.Drawing.RectangleF(XYPOS_X + sngColumnX, sngPosY + (sngItemHighHeader / intHeaderIndex) * m, sngHeaderWidth, (sngItemHighHeader / intHeaderIndex))
                                        ' The bold header font is used when the cell is wider in
                                        ' millimetres than twice the caption's byte count in the
                                        ' default encoding; otherwise the font is 2 points
                                        ' smaller. Example: a 4-byte caption needs a cell wider
                                        ' than 8 mm.
                                        If sngHeaderWidth > System.Text.Encoding.Default.GetByteCount(strHeader) * 2 Then
                                            ev.Graphics.DrawString(strHeader, fnt_Header, Drawing.Brushes.Black, rectPosition, strCenter)
                                        Else
                                            ev.Graphics.DrawString(strHeader, New Drawing.Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Drawing.Brushes.Black, rectPosition, strCenter)
                                        End If

                                        ' Only the right and bottom borders are drawn; the left
                                        ' and top edges come from the neighbouring cell or the
                                        ' outer frame.
                                        ev.Graphics.DrawLine(pen_Line, rectPosition.X + rectPosition.Width, rectPosition.Y, rectPosition.X + rectPosition.Width, rectPosition.Y + rectPosition.Height)
                                        ev.Graphics.DrawLine(pen_Line, rectPosition.X, rectPosition.Y + rectPosition.Height, rectPosition.X + rectPosition.Width, rectPosition.Y + rectPosition.Height)
                                        sngColumnX = sngColumnX + sngHeaderWidth
                                    End If
                                Else
                                    ' A header with no piece at this level leaves a gap as wide as
                                    ' its column, which keeps later cells aligned.
                                    sngColumnX = sngColumnX + sngColumnWidth
                                End If
                            End If
                        Next
                    Next

                    ' The band always takes sngItemHighHeader, however many levels were drawn.
                    sngPosY = sngPosY + sngItemHighHeader

                End If

                sngColumnWidth = 0
                sngColumnX = 0
                sbrsldBackground = New SolidBrush(Color.White)
                sbrsldForecolor = New SolidBrush(Color.Black)
                '데이터 출력
                For i = 0 To dgvList.Columns.Count - 1
                    ' A cell that a merged cell has absorbed (vbNullChar) is not drawn again.
                    If dgvList.Columns(i).Visible = True And Not dgvList.Columns(i).Name = "SelectTF" And Not dgvList.Rows(intLineCurrent).Cells(i).Value Is vbNullChar Then
                        ' The width starts at this column in pixels, absorbs each following column
                        ' whose cell Is vbNullChar, and is then scaled to millimetres. The
                        ' absorbed columns are not tested for visibility.
                        sngColumnWidth = dgvList.Columns(i).Width
                        For j As Integer = i + 1 To dgvList.Columns.Count - 1
                            If dgvList.Rows(intLineCurrent).Cells(j).Value Is vbNullChar Then
                                sngColumnWidth = sngColumnWidth + dgvList.Columns(j).Width
                            Else
                                Exit For
                            End If
                        Next
                        sngColumnWidth = sngColumnWidth * intListToA4Rate

                        ' Both Nothing and DBNull print as empty text.
                        If dgvList.Rows(intLineCurrent).Cells(i).Value Is Nothing Or dgvList.Rows(intLineCurrent).Cells(i).Value Is DBNull.Value Then
                            strText = ""
                        Else
                            strText = dgvList.Rows(intLineCurrent).Cells(i).Value.ToString
                        End If
                        strText = DF.fnFormatEnterRestore(strText)
                        sbrsldForecolor.Color = dgvList.Rows(intLineCurrent).Cells(i).Style.ForeColor
                        sbrsldBackground.Color = dgvList.Rows(intLineCurrent).Cells(i).Style.BackColor
                        ' A foreground of ARGB 0,0,0,0 is replaced by black so the text can be
                        ' seen.
                        If sbrsldForecolor.Color = Color.FromArgb(0, 0, 0, 0) Then sbrsldForecolor.Color = Color.Black
                        ' The first grid column's alignment comes from blnFristColumnCenterTF.
                        ' Other columns map the column's inherited middle alignment, and any other
                        ' alignment is centred.
                        If i = 0 Then
                            If blnFristColumnCenterTF = True Then
                                strFormatAgin.Alignment = StringAlignment.Center
                            Else
                                strFormatAgin.Alignment = StringAlignment.Near
                            End If
                        Else
                            Select Case dgvList.Columns(i).InheritedStyle.Alignment
                                Case DataGridViewContentAlignment.MiddleCenter
                                    strFormatAgin.Alignment = StringAlignment.Center
                                Case DataGridViewContentAlignment.MiddleLeft
                                    strFormatAgin.Alignment = StringAlignment.Near
                                Case DataGridViewContentAlignment.MiddleRight
                                    strFormatAgin.Alignment = StringAlignment.Far
                                Case Else
                                    strFormatAgin.Alignment = StringAlignment.Center
                            End Select
                        End If

                        If sngColumnWidth > 0 Then
                            rectPosition = New System.Drawing.RectangleF(XYPOS_X + sngColumnX, sngPosY, sngColumnWidth, sngItemHigh)

                            ' White backgrounds are skipped; other colours are filled 0.1 mm
                            ' inside the cell so the ruling lines stay visible.
                            If sbrsldBackground.Color.ToArgb <> Color.White.ToArgb Then '배경색
                                ev.Graphics.FillRectangle(sbrsldBackground, CSng(rectPosition.X + 0.1), CSng(rectPosition.Y + 0.1), CSng(rectPosition.Width - 0.2), CSng(rectPosition.Height - 0.2))
                            End If

                            ' Font size follows the byte count in the default encoding. Multi-line
                            ' text, and cells wider than 1.7 mm per byte, use 8 points; cells
                            ' wider than 1.2 mm per byte use 7; all others use 6. Example: 10
                            ' bytes in a 15 mm cell gives 7 points, since 15 ≤ 17 but 15 > 12.
                            If InStr(strText, vbNewLine) > 0 Then
                                ev.Graphics.DrawString(strText, New Drawing.Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point), sbrsldForecolor, rectPosition, strFormatAgin)
                            ElseIf sngColumnWidth > System.Text.Encoding.Default.GetByteCount(strText) * 1.7 Then
                                ev.Graphics.DrawString(strText, New Drawing.Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point), sbrsldForecolor, rectPosition, strFormatAgin)
                            Else
                                If sngColumnWidth > System.Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                                    ev.Graphics.DrawString(strText, New Drawing.Font("돋움체", 7, FontStyle.Regular, GraphicsUnit.Point), sbrsldForecolor, rectPosition, strFormatAgin)
                                Else
                                    ev.Graphics.DrawString(strText, New Drawing.Font("돋움체", 6, FontStyle.Regular, GraphicsUnit.Point), sbrsldForecolor, rectPosition, strFormatAgin)
                                End If
                            End If
                            ev.Graphics.DrawLine(pen_Line, rectPosition.X + rectPosition.Width, rectPosition.Y, rectPosition.X + rectPosition.Width, rectPosition.Y + rectPosition.Height)
                            ev.Graphics.DrawLine(pen_Line, rectPosition.X, rectPosition.Y + rectPosition.Height, rectPosition.X + rectPosition.Width, rectPosition.Y + rectPosition.Height)
                            sngColumnX = sngColumnX + sngColumnWidth
                        End If
                    End If
                Next

                sngPosY = sngPosY + sngItemHigh
                intLineCurrent = intLineCurrent + 1


            End While

            ' On page one the frame starts below the title block, using the height measured in
            ' InintPrint; later pages frame from the top margin down to the last row.
            If intPageCurrent = 1 Then
                ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y + sngTmepTitleHeight, sngTableWidth, sngPosY - (XYPOS_Y + sngTmepTitleHeight))
            Else
                ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y, sngTableWidth, sngPosY - XYPOS_Y)
            End If


            sngPosY = sngPosY + 3

            ' The page number and the footers sit in a 5 mm strip just below the drawable depth,
            ' 190 mm or 267 mm under the top margin.
            If bInWayWidth = True Then
                rectPosition = New System.Drawing.RectangleF(XYPOS_X, XYPOS_Y + A4_SIDE_SHORT, sngTableWidth, 5)
            Else
                rectPosition = New System.Drawing.RectangleF(XYPOS_X, XYPOS_Y + A4_SIDE_LONG, sngTableWidth, 5)
            End If
            ' The total shown is the estimate from InintPrint.
            ev.Graphics.DrawString(intPageCurrent & " / " & intPageCount, fnt_Contents, Drawing.Brushes.Black, rectPosition, strCenter)

            ' The footers share the page number's strip, so a centre footer is drawn at the same
            ' centred position as the page number.
            If strTailLeft.Length > 0 Or strTailCenter.Length > 0 Or strTailRight.Length > 0 Then
                ev.Graphics.DrawString(strTailLeft, fnt_Contents, Drawing.Brushes.Black, rectPosition, strNear)
                ev.Graphics.DrawString(strTailCenter, fnt_Contents, Drawing.Brushes.Black, rectPosition, strCenter)
                ev.Graphics.DrawString(strTailRight, fnt_Contents, Drawing.Brushes.Black, rectPosition, strFar)
            End If

            ' Remaining rows request another PrintPage call. After the last row the counters
            ' return to the start, so the same instance can print or preview again.
            If intLineCurrent <= intLineAll Then
                intPageCurrent = intPageCurrent + 1
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
                intPageCurrent = 1
                intLineCurrent = 0
            End If
            sngPosY = XYPOS_Y
        Catch ex As Exception
            ' Wraps any drawing failure with the method name and keeps the original as the inner
            ' exception.
            Throw New Exception("DF_LIST_PRINT2:pd_PrintPage:0" & ex.Message & vbNewLine, ex)
        End Try
    End Sub


End Class
