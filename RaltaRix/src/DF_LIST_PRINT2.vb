''' <summary>
''' Lays out the rows and columns of a WinForms ListView as a bordered table on A4 pages measured in
''' millimetres, for preview, direct printing or a PrintDocument the caller drives. The constructor
''' stores the texts and options, then calls InintPrint, which fixes the fonts, pens, string
''' formats, pixel-to-millimetre rate, margins and page count before any page is drawn. Each public
''' print entry point builds a PrintDocument whose PrintPage event goes to pd_PrintPage. That
''' handler draws one page per call and keeps its place in the list in intLineCurrent and
''' intPageCurrent between calls. Every drawing call it makes is also appended to aryFilePrint as a
''' MyCode record tagged with its page number.
''' </summary>
Public Class DF_LIST_PRINT2
    ''' <summary>
    ''' Usable A4 lengths in millimetres. The long side is the table width in landscape and the
    ''' usable height in portrait; the short side is the reverse.
    ''' </summary>
    Const A4_SIDE_LONG = 267 '세로
    Const A4_SIDE_SHORT = 190 '가로
    Dim strMeText As String
    Dim lvList As ListView
    Dim strTitle As String
    Dim strTitleUnder As String
    Dim strTitleLeft As String
    Dim strTitleCenter As String
    Dim strTitleRight As String
    ''' <summary>
    ''' True selects landscape. It decides which A4 constant is the width and which is the height,
    ''' the base margins, and the Landscape flag of every PrintDocument built here.
    ''' </summary>
    Dim bInWayWidth As Boolean
    Dim strTailLeft As String
    Dim strTailCenter As String
    Dim strTailRight As String
    ''' <summary>
    ''' Heights in millimetres of one data row and of the column header band. A two-row header
    ''' splits the header band into two halves.
    ''' </summary>
    Dim sngItemHigh As Single
    Dim sngItemHighHeader As Single
    Dim blnFristColumnCenterTF As Boolean
    ''' <summary>
    ''' Set only when the agreement-table header string is non-empty. It enables the DF_PRINT
    ''' agreement table on the first page.
    ''' </summary>
    Dim blnAgreeTableTF As Boolean
    Dim strAgreeTableHeader As String
    ''' <summary>
    ''' Millimetres per ListView pixel, the table width divided by the summed column widths. Every
    ''' column width is multiplied by it.
    ''' </summary>
    Dim intListToA4Rate As Single
    ''' <summary>
    ''' intLineAll is the index of the last list item. intLineCurrent is the next row to draw and
    ''' survives between PrintPage calls, which is how a page resumes where the previous one
    ''' stopped.
    ''' </summary>
    Dim intPageCount As Integer
    Dim intPageCurrent As Integer
    Dim intLineAll As Integer
    Dim intLineCurrent As Integer
    ''' <summary>
    ''' Total height reserved above the table on page 1. It feeds the page count and the top of the
    ''' page-1 frame, so it must match what pd_PrintPage actually draws there.
    ''' </summary>
    Dim sngTmepTitleHeight As Single
    ''' <summary>
    ''' Vertical drawing cursor in millimetres, advanced as each band or row is drawn on the current
    ''' page.
    ''' </summary>
    Dim sngPosY As Single
    Dim fnt_Title As Drawing.Font
    Dim fnt_Header As Drawing.Font
    Dim fnt_Contents As Drawing.Font
    Dim pen_Header As Drawing.Pen
    Dim pen_Line As Drawing.Pen
    Dim pen_Dot As Drawing.Pen
    Dim strFormatAgin As New StringFormat
    Dim strCenter As New StringFormat
    Dim strFar As New StringFormat
    Dim strNear As New StringFormat
    Dim strAlign As New StringFormat
    Dim XYPOS_CENTER As Single
    Dim XYPOS_X As Single
    Dim XYPOS_Y As Single
    Dim intTotalWidth As Integer
    ''' <summary>
    ''' Usable page height and table width in millimetres, taken from the A4 constants according to
    ''' orientation.
    ''' </summary>
    Dim sngEndHeight As Single
    Dim sngTableWidth As Single
    Dim strText As String = ""
    ''' <summary>
    ''' Values above 1 switch the column header to the two-row layout, where the column text is
    ''' split on underscores.
    ''' </summary>
    Dim intHeaderRowCount As Integer = 1
    ''' <summary>
    ''' aryFilePrint collects a record of every drawing call. aryPrintCustom, when present, holds
    ''' the rows of an extra table printed under the titles on page 1.
    ''' </summary>
    Dim aryFilePrint As ArrayList
    Dim aryPrintCustom As ArrayList

    ''' <summary>
    ''' Copies the options into fields and calls InintPrint at once, so font or layout failures
    ''' surface here and not at print time. PrintFile and PrintCustom are declared ByRef but are
    ''' only read into fields.
    ''' </summary>
    Public Sub New(ByVal pstrMeText As String, ByVal plvList As ListView,
                   Optional ByVal pstrTitle As String = "",
                   Optional ByVal pstrTitleUnder As String = "",
                   Optional ByVal pstrTitleLeft As String = "",
                   Optional ByVal pstrTitleCenter As String = "",
                   Optional ByVal pstrTitleRight As String = "",
                   Optional ByVal pbInWayWidth As Boolean = True,
                   Optional ByVal pstrTailLeft As String = "",
                   Optional ByVal pstrTailCenter As String = "",
                   Optional ByVal pstrTailRight As String = "",
                   Optional ByVal psngItemHigh As Single = 6,
                   Optional ByVal psngItemHighHeader As Single = 7,
                   Optional ByVal pblnFristColumnCenterTF As Boolean = True,
                   Optional ByVal pstrAgreeTableHeader As String = "",
                   Optional ByVal pintHeaderRowCount As Integer = 1,
                   Optional ByRef PrintFile As ArrayList = Nothing,
                   Optional ByRef PrintCustom As ArrayList = Nothing)

        strMeText = pstrMeText
        lvList = plvList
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
        ' The agreement table is enabled purely by a non-empty header string, which pd_PrintPage
        ' later splits on commas.
        blnAgreeTableTF = (pstrAgreeTableHeader.Length > 0)
        strAgreeTableHeader = pstrAgreeTableHeader
        intHeaderRowCount = pintHeaderRowCount
        aryFilePrint = PrintFile
        ' aryFilePrint is never Nothing after this, so the PrintPage handler can append records
        ' without checking. aryPrintCustom may stay Nothing, and that turns off the custom table
        ' block.
        If aryFilePrint Is Nothing Then aryFilePrint = New ArrayList
        aryPrintCustom = PrintCustom
        Call InintPrint()
    End Sub

    ''' <summary>
    ''' Computes everything that stays fixed across pages: the page-1 title height, fonts, pens,
    ''' alignments, the column scale, margins and the page count. It must run before any PrintPage
    ''' call.
    ''' </summary>
    Private Sub InintPrint()
        Dim intTitleLineCount As Integer
        Dim ii As Integer
        Try
            ' An empty list gives -1. The row loop condition intLineCurrent <= intLineAll then
            ' fails at once, so only the frame and footer are drawn on a single page.
            intLineAll = lvList.Items.Count - 1
            ' These heights (8 for the title, 4 for the under-title, 5 per title line, header
            ' height per custom row) mirror the amounts pd_PrintPage advances sngPosY by on page
            ' 1.
            If strTitle.Length > 0 Then sngTmepTitleHeight += 8
            If strTitleUnder.Length > 0 Then sngTmepTitleHeight += 4
            ' The title line count is the largest number of carriage-return pieces among the three
            ' strings; an empty string still splits into one piece. For example, a left text of
            ' "a" & Chr(13) & "b" and a single-line right text give 2 lines, reserving 10 mm.
            If strTitleLeft.Length > 0 Or strTitleCenter.Length > 0 Or strTitleRight.Length > 0 Then
                intTitleLineCount = 1
                If strTitleLeft.Split(Chr(13)).Length > strTitleCenter.Split(Chr(13)).Length Then
                    intTitleLineCount = strTitleLeft.Split(Chr(13)).Length
                Else
                    intTitleLineCount = strTitleCenter.Split(Chr(13)).Length
                End If
                If intTitleLineCount < strTitleRight.Split(Chr(13)).Length Then
                    intTitleLineCount = strTitleRight.Split(Chr(13)).Length
                End If
                sngTmepTitleHeight += intTitleLineCount * 5
            End If

            ' Each custom row reserves one header height. For example, 3 rows at a height of 7
            ' give 21 mm.
            If Not aryPrintCustom Is Nothing Then
                sngTmepTitleHeight += sngItemHighHeader * aryPrintCustom.Count
            End If

            Try
                ' All three fonts come from the ListView's font family at fixed point sizes. A
                ' family with no bold face makes the Font constructor throw, and the inner Try
                ' then retries with regular style.
                fnt_Title = New Drawing.Font(lvList.Font.FontFamily, 20, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
                fnt_Header = New Drawing.Font(lvList.Font.FontFamily, 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point)
                fnt_Contents = New Drawing.Font(lvList.Font.FontFamily, 8, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
            Catch ex As Exception
                Try
                    fnt_Title = New Drawing.Font(lvList.Font.FontFamily, 20, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
                    fnt_Header = New Drawing.Font(lvList.Font.FontFamily, 9, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
                    fnt_Contents = New Drawing.Font(lvList.Font.FontFamily, 8, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point)
                Catch ex2 As Exception
                    Throw New Exception("DF_LIST_PRINT2:InintPrint:0" & ex.Message & vbNewLine, ex)
                End Try
            End Try
            ' Pen widths are in page units, millimetres once the handler sets PageUnit. The 0.4
            ' pen draws the outer frame and the 0.1 pens draw the grid lines.
            pen_Header = New Drawing.Pen(Color.Black, 0.4)
            pen_Header.DashStyle = Drawing.Drawing2D.DashStyle.Solid
            pen_Line = New Drawing.Pen(Color.Black, 0.1)
            pen_Line.DashStyle = Drawing.Drawing2D.DashStyle.Solid
            pen_Dot = New Drawing.Pen(Color.Black, 0.1)
            pen_Dot.DashStyle = Drawing.Drawing2D.DashStyle.Dot
            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center
            strFormatAgin.Alignment = StringAlignment.Center
            strFormatAgin.LineAlignment = StringAlignment.Center


            ' The sum of the pixel widths of all columns, hidden zero-width ones included. The
            ' scale rate below divides the table width by it.
            For ii = 0 To lvList.Columns.Count - 1
                intTotalWidth += lvList.Columns(ii).Width
            Next
            If bInWayWidth Then
                ' For example, landscape with columns totalling 534 px gives 267 / 534 = 0.5 mm
                ' per pixel, so a 100-pixel column prints 50 mm wide.
                intListToA4Rate = A4_SIDE_LONG / intTotalWidth
                XYPOS_X = 15
                XYPOS_Y = 10
                XYPOS_CENTER = (A4_SIDE_LONG / 2) + XYPOS_X
                sngEndHeight = A4_SIDE_SHORT
                sngTableWidth = A4_SIDE_LONG
                ' Page count is the total row height plus the title height, divided by the usable
                ' height less one header band, rounded down, plus one. For example, in portrait
                ' with 100 rows at 6 mm and a 22 mm title: (600 + 22) / (267 - 7) = 2.39, so Int
                ' gives 2 and the count is 3. The footer shows this value as the total.
                intPageCount = Int(((lvList.Items.Count * sngItemHigh) + sngTmepTitleHeight) / (A4_SIDE_SHORT - sngItemHighHeader)) + 1
            Else
                intListToA4Rate = A4_SIDE_SHORT / intTotalWidth
                XYPOS_X = 10
                XYPOS_Y = 15
                XYPOS_CENTER = (A4_SIDE_SHORT / 2) + XYPOS_X
                sngEndHeight = A4_SIDE_LONG
                sngTableWidth = A4_SIDE_SHORT
                intPageCount = Int(((lvList.Items.Count * sngItemHigh) + sngTmepTitleHeight) / (A4_SIDE_LONG - sngItemHighHeader)) + 1
            End If
            ' Page numbering starts at 1. The handler bumps it per page and resets it to 1 after
            ' the last page.
            intPageCurrent = 1
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:InintPrint:2" & ex.Message & vbNewLine, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Shows a maximized print preview. The preview raises PrintPage for each page, and its own
    ''' print button runs the document again, which works because the handler resets its counters
    ''' after the last page.
    ''' </summary>
    Public Sub fnPrintDocument()
        Dim pd As New Drawing.Printing.PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Dim printDlg As New PrintDialog
        Try
            ' The preview dialog and the document are built fresh on each call. The handler state
            ' stays on this instance.
            Dim prev As New PrintPreviewDialog()
            pd.DocumentName = strTitle.Trim
            pd.DefaultPageSettings.Landscape = bInWayWidth
            prev.Document = pd
            Try
                ' Any failure to load the icon file from the startup folder is swallowed, so a
                ' missing icon never stops the preview.
                prev.Icon = New Icon(Application.StartupPath & "\icon.ico")
            Catch ex As Exception

            End Try

            prev.WindowState = FormWindowState.Maximized
            Dim dr As DialogResult = prev.ShowDialog()
            If dr = DialogResult.OK Then

            End If

        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:fnPrintDocument:0" & ex.Message & vbNewLine, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Prints straight away without showing the printer dialog.
    ''' </summary>
    Public Sub fnPriceDocumnetDirect()
        Call sbPriceDocumnetDirect(False)
    End Sub
    ''' <summary>
    ''' With isPrintSettingTF True, the PrintDialog is bound to pd and printing happens only when
    ''' the user confirms. With False, the document prints at once with its default printer
    ''' settings.
    ''' </summary>
    Public Sub sbPriceDocumnetDirect(ByVal isPrintSettingTF As Boolean)
        Dim pd As New System.Drawing.Printing.PrintDocument
        pd.DocumentName = strTitle.Trim
        pd.DefaultPageSettings.Landscape = bInWayWidth
        Dim printDlg As New PrintDialog
        Dim ps As New System.Drawing.Printing.PrinterSettings
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Try
            ' The margin values set here are computed again from the page settings at the start of
            ' every PrintPage call.
            If (isPrintSettingTF) Then
                If bInWayWidth = True Then
                    XYPOS_X = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                    XYPOS_Y = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                Else
                    XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                    XYPOS_Y = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                End If
                ' Binding the document lets printer and page choices made in the dialog flow into
                ' pd before Print runs.
                printDlg.Document = pd
                If (printDlg.ShowDialog() = DialogResult.OK) Then
                    pd.Print()
                End If
            Else
                '인쇄 설정창 대화상자를 열지않고 바로 출력
                If bInWayWidth = True Then
                    XYPOS_X = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                    XYPOS_Y = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                Else
                    XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                    XYPOS_Y = 15 - (pd.DefaultPageSettings.HardMarginY * 0.254)
                End If
                pd.Print()
            End If
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:sbPriceDocumnetDirect:0" & ex.Message & vbNewLine, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a document wired to this instance's PrintPage handler for the caller to preview or
    ''' print. Every document built here shares the same row and page counters, so two runs must not
    ''' overlap.
    ''' </summary>
    Public Function fnGetPrintDocument() As System.Drawing.Printing.PrintDocument
        Dim pd As New System.Drawing.Printing.PrintDocument
        pd.DocumentName = strTitle.Trim
        pd.DefaultPageSettings.Landscape = bInWayWidth
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Return pd
    End Function
    ''' <summary>
    ''' The page count fixed in InintPrint from row and title heights, not counted from pages
    ''' actually produced.
    ''' </summary>
    Public ReadOnly Property fnGetPageCount() As Integer
        Get
            Return intPageCount
        End Get
    End Property


    ''' <summary>
    ''' Draws one page per call. On page 1 it draws the title area first; on every page it draws the
    ''' column header once, then rows until the page height or the list runs out. It finishes with
    ''' the outer frame and footer, then sets HasMorePages. Each Graphics call is paired with an
    ''' aryFilePrint record carrying the operation name, page number and the same arguments.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim rectBody As Drawing.RectangleF
        Dim sngColumnWidth As Single
        Dim sngTmepWidth As Single
        ' Guards the column header so it is drawn once per page, on the first pass of the row
        ' loop.
        Dim blnTFCheck As Boolean = True
        Dim ftsContentListFont As Drawing.FontStyle = FontStyle.Regular
        Try
            sngColumnWidth = 0
            sngTmepWidth = 0
            blnTFCheck = True
            ftsContentListFont = FontStyle.Regular

            ' HardMarginX and HardMarginY are in hundredths of an inch, and multiplying by 0.254
            ' converts them to millimetres. Subtracting the printer's unprintable edge from the 15
            ' and 10 mm margins keeps the table at the same distance from the paper edge. For
            ' example, a hard margin of 25 gives 15 - 6.35 = 8.65 mm.
            If bInWayWidth = True Then
                XYPOS_X = 15 - (ev.PageSettings.HardMarginX * 0.254)
                XYPOS_Y = 10 - (ev.PageSettings.HardMarginY * 0.254)
            Else
                XYPOS_X = 10 - (ev.PageSettings.HardMarginX * 0.254)
                XYPOS_Y = 15 - (ev.PageSettings.HardMarginY * 0.254)
            End If

            ' Each page starts its cursor at the top margin.
            sngPosY = XYPOS_Y

            ' All coordinates and sizes from here are in millimetres, matching the A4 constants
            ' and pen widths.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter
            ' One call of this handler draws one page, one row per pass. The page ends when the
            ' rows run out or when the next row would end below the usable height, where the
            ' footer band starts.
            While sngPosY + sngItemHigh <= XYPOS_Y + sngEndHeight And intLineCurrent <= intLineAll
                ' The title area belongs only to the first page and the first row. The heights it
                ' adds to sngPosY must stay equal to sngTmepTitleHeight, or the page-1 frame top
                ' and the page count drift from the real layout.
                If intLineCurrent = 0 And intPageCurrent = 1 Then
                    If blnAgreeTableTF Then
                        ' The agreement table is drawn by DF_PRINT with its X at the table's right
                        ' edge (XYPOS_X + sngTableWidth). sngPosY is not advanced for it.
                        Dim OBJ_prt As DF_PRINT = New RaltaRix.DF_PRINT(ev)
                        OBJ_prt.fnPrintAgreeTable(ev, XYPOS_X + sngTableWidth, sngPosY, strAgreeTableHeader.Split(","c))
                    End If

                    If strTitle.Length > 0 Then
                        ' An 8 mm band across the full table width, with the title centered
                        ' horizontally and vertically.
                        rectBody = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, 8)
                        ev.Graphics.DrawString(strTitle, fnt_Title, Brushes.Black, rectBody, strCenter)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitle, fnt_Title, Brushes.Black, rectBody, strCenter))
                        sngPosY += 8
                    End If
                    If strTitleUnder.Length > 0 Then
                        rectBody = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, 4)
                        ev.Graphics.DrawString(strTitleUnder, fnt_Contents, Brushes.Black, rectBody, strCenter)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitleUnder, fnt_Contents, Brushes.Black, rectBody, strCenter))
                        sngPosY += 4
                    End If
                    ' The three strings share one band and differ only in alignment, so they sit
                    ' left, middle and right on the same lines. The band height is recomputed with
                    ' the same rule as InitPrint, 5 mm per line.
                    If strTitleLeft.Length > 0 Or strTitleCenter.Length > 0 Or strTitleRight.Length > 0 Then
                        Dim intTitleLineCount As Integer = 1
                        If strTitleLeft.Split(Chr(13)).Length > strTitleCenter.Split(Chr(13)).Length Then
                            intTitleLineCount = strTitleLeft.Split(Chr(13)).Length
                        Else
                            intTitleLineCount = strTitleCenter.Split(Chr(13)).Length
                        End If
                        If intTitleLineCount < strTitleRight.Split(Chr(13)).Length Then
                            intTitleLineCount = strTitleRight.Split(Chr(13)).Length
                        End If
                        rectBody = New RectangleF(XYPOS_X, sngPosY, sngTableWidth, intTitleLineCount * 5)
                        ev.Graphics.DrawString(strTitleLeft, fnt_Header, Brushes.Black, rectBody, strNear)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitleLeft, fnt_Header, Brushes.Black, rectBody, strNear))
                        ev.Graphics.DrawString(strTitleCenter, fnt_Header, Brushes.Black, rectBody, strCenter)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitleCenter, fnt_Header, Brushes.Black, rectBody, strCenter))
                        ev.Graphics.DrawString(strTitleRight, fnt_Header, Brushes.Black, rectBody, strFar)
                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTitleRight, fnt_Header, Brushes.Black, rectBody, strFar))
                        sngPosY += intTitleLineCount * 5
                    End If

                    If Not aryPrintCustom Is Nothing Then
                        ' The custom table gets one header height per entry, the same height
                        ' reserved for it in InitPrint, and it receives aryFilePrint along with
                        ' the page number.
                        DF_PRINT.fnPrintTable(ev, aryPrintCustom, XYPOS_X, sngPosY, sngTableWidth, sngItemHighHeader * aryPrintCustom.Count, pen_Line, False, False, False, 0, intPageCurrent, aryFilePrint)
                        sngPosY += sngItemHighHeader * aryPrintCustom.Count
                    End If


                End If

                ' Header pass. sngTmepWidth accumulates the left edge of the next column in
                ' millimetres.
                If blnTFCheck Then
                    ' removePrevText holds the group name whose spanning label was last drawn.
                    ' conbinedWidth is that group's total width, and it keeps its value across the
                    ' following columns of the same group.
                    Dim removePrevText As String = ""
                    Dim conbinedWidth As Single = 0
                    blnTFCheck = False
                    sngColumnWidth = 0
                    sngTmepWidth = 0
                    For ii As Integer = 0 To lvList.Columns.Count - 1
                        ' Pixel width times the rate gives millimetres; zero-width columns produce
                        ' no rectangle or text.
                        sngColumnWidth = lvList.Columns(ii).Width * intListToA4Rate
                        strText = lvList.Columns(ii).Text

                        ' In the two-row header, column text is read as "Group_Sub". Adjacent
                        ' columns with the same part before the first underscore share one group
                        ' label across the top half, and each shows its part after the last
                        ' underscore in the bottom half. A column with no underscore takes the
                        ' full header height.
                        If Me.intHeaderRowCount > 1 Then
                            If strText.Split("_"c).Length = 1 Then
                                conbinedWidth = sngColumnWidth
                            Else
                                ' The group label is drawn only at the first column of a run of
                                ' columns sharing a prefix. The following columns match
                                ' removePrevText and skip this block.
                                If removePrevText <> strText.Split("_"c)(0) Then
                                    removePrevText = strText.Split("_"c)(0)
                                    conbinedWidth = sngColumnWidth
                                    ' The scan adds widths of the following columns while their
                                    ' prefix matches and stops at the first one that differs. For
                                    ' example, "Qty_In" at 40 px and "Qty_Out" at 60 px at a rate
                                    ' of 0.5 give a 50 mm "Qty" label over the top half.
                                    For iiii As Integer = ii + 1 To lvList.Columns.Count - 1
                                        If (removePrevText = lvList.Columns(iiii).Text.Split("_"c)(0)) Then
                                            conbinedWidth += lvList.Columns(iiii).Width * intListToA4Rate
                                        Else
                                            Exit For
                                        End If
                                    Next
                                    ' When the group covers only this column, the combined width
                                    ' equals the column width. No group band is drawn, and the
                                    ' column gets a full-height cell showing only its last
                                    ' segment.
                                    If sngColumnWidth = conbinedWidth Then
                                    Else
                                        rectBody = New RectangleF(XYPOS_X + sngTmepWidth, sngPosY, conbinedWidth, sngItemHighHeader / 2)
                                        If conbinedWidth > 0 Then
                                            ' This width check uses the byte count of the text in
                                            ' the system default encoding. The group label keeps
                                            ' the 9-point header font when the width in mm exceeds
                                            ' twice the byte count, otherwise it drops 2 points.
                                            ' For example, "Total" (5 bytes) needs more than 10
                                            ' mm.
                                            If conbinedWidth > (System.Text.Encoding.Default.GetByteCount(removePrevText) * 2) Then
                                                ev.Graphics.DrawString(removePrevText, fnt_Header, Brushes.Black, rectBody, strCenter)
                                                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, removePrevText, fnt_Header, Brushes.Black, rectBody, strCenter))
                                            Else
                                                ev.Graphics.DrawString(removePrevText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rectBody, strCenter)
                                                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, removePrevText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rectBody, strCenter))
                                            End If

                                            ev.Graphics.DrawLine(pen_Line, rectBody.X + rectBody.Width, rectBody.Y, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height)
                                            aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X + rectBody.Width, rectBody.Y, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height))

                                            ev.Graphics.DrawLine(pen_Line, rectBody.X, rectBody.Y + rectBody.Height, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height)
                                            aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X, rectBody.Y + rectBody.Height, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height))
                                        End If
                                    End If
                                End If
                            End If
                            ' Single-column cells span the whole header height; grouped
                            ' sub-columns take the lower half under their group label.
                            If sngColumnWidth = conbinedWidth Then
                                rectBody = New RectangleF(XYPOS_X + sngTmepWidth, sngPosY, sngColumnWidth, sngItemHighHeader)
                            Else
                                rectBody = New RectangleF(XYPOS_X + sngTmepWidth, sngPosY + (sngItemHighHeader / 2), sngColumnWidth, sngItemHighHeader / 2)
                            End If

                            If sngColumnWidth > 0 Then
                                ' Only the part after the last underscore is printed in the cell.
                                ' The sub-cell threshold is four times the byte count, so "In" (2
                                ' bytes) keeps the full font only above 8 mm.
                                strText = strText.Split("_"c)(strText.Split("_"c).Length - 1)
                                If sngColumnWidth > (System.Text.Encoding.Default.GetByteCount(strText) * 4) Then
                                    ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rectBody, strCenter)
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, fnt_Header, Brushes.Black, rectBody, strCenter))
                                Else
                                    ev.Graphics.DrawString(strText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rectBody, strCenter)
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rectBody, strCenter))
                                End If

                                ev.Graphics.DrawLine(pen_Line, rectBody.X + rectBody.Width, rectBody.Y, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X + rectBody.Width, rectBody.Y, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height))

                                ev.Graphics.DrawLine(pen_Line, rectBody.X, rectBody.Y + rectBody.Height - 0.4F, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height - 0.4F)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X, rectBody.Y + rectBody.Height - 0.4, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height - 0.4))

                                ev.Graphics.DrawLine(pen_Line, rectBody.X, rectBody.Y + rectBody.Height, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X, rectBody.Y + rectBody.Height, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height))

                            End If
                            sngTmepWidth += sngColumnWidth
                        Else
                            ' Single-row header: every column uses the full header height and its
                            ' full text, and shrinks by 2 points when the width is not more than
                            ' twice the byte count.
                            rectBody = New RectangleF(XYPOS_X + sngTmepWidth, sngPosY, sngColumnWidth, sngItemHighHeader)
                            If sngColumnWidth > 0 Then

                                If sngColumnWidth > (System.Text.Encoding.Default.GetByteCount(strText) * 2) Then
                                    ev.Graphics.DrawString(strText, fnt_Header, Brushes.Black, rectBody, strCenter)
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, fnt_Header, Brushes.Black, rectBody, strCenter))
                                Else
                                    ev.Graphics.DrawString(strText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rectBody, strCenter)
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rectBody, strCenter))
                                End If

                                ev.Graphics.DrawLine(pen_Line, rectBody.X + rectBody.Width, rectBody.Y, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X + rectBody.Width, rectBody.Y, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height))

                                ev.Graphics.DrawLine(pen_Line, rectBody.X, rectBody.Y + rectBody.Height - 0.4F, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height - 0.4F)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X, rectBody.Y + rectBody.Height - 0.4, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height - 0.4))

                                ev.Graphics.DrawLine(pen_Line, rectBody.X, rectBody.Y + rectBody.Height, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height)
                                aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X, rectBody.Y + rectBody.Height, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height))

                            End If
                            sngTmepWidth += sngColumnWidth
                        End If
                    Next
                    ' Rows start under the header band. This happens once per page because
                    ' blnTFCheck is now False.
                    sngPosY += sngItemHighHeader
                End If

                ' Reset the horizontal position so each data row starts at the left edge.
                sngColumnWidth = 0
                sngTmepWidth = 0

                ' New brushes are made for each row, and their colors are changed per cell below.
                Dim rectBkColor As Drawing.SolidBrush = New Drawing.SolidBrush(Color.White)
                Dim rectFontColor As Drawing.SolidBrush = New Drawing.SolidBrush(Color.Black)


                '****************************************************************
                For ii As Integer = 0 To lvList.Columns.Count - 1
                    ' A row with fewer subitems than columns stops early, leaving the remaining
                    ' columns empty except for the outer frame.
                    If lvList.Items(intLineCurrent).SubItems.Count - 1 < ii Then
                        Exit For
                    ElseIf lvList.Items(intLineCurrent).SubItems(ii).Text = vbNullChar Then
                    Else
                        ' A cell whose text is vbNullChar is covered by the nearest real cell to
                        ' its left. That cell absorbs the widths of the null cells that follow it.
                        ' For example, "A", Chr(0), Chr(0), "B" with widths 50, 30, 20 and 40 px
                        ' draw "A" across 100 px. Null cells themselves draw nothing and do not
                        ' move sngTmepWidth, because the spanning cell already counted their
                        ' width.
                        sngColumnWidth = lvList.Columns(ii).Width
                        For iii As Integer = ii + 1 To lvList.Columns.Count - 1
                            If lvList.Items(intLineCurrent).SubItems.Count - 1 < iii Then
                                Exit For
                            ElseIf lvList.Items(intLineCurrent).SubItems(iii).Text = vbNullChar Then
                                sngColumnWidth += lvList.Columns(iii).Width
                            Else
                                Exit For
                            End If
                        Next
                        ' The merged pixel width is scaled to millimetres only after all spanned
                        ' columns are added.
                        sngColumnWidth = sngColumnWidth * intListToA4Rate
                        ' The cell text passes through DF.fnFormatEnterRestore before drawing. The
                        ' result is tested for vbNewLine below to choose the font-size rule.
                        strText = DF.fnFormatEnterRestore(lvList.Items(intLineCurrent).SubItems(ii).Text)
                        ' With UseItemStyleForSubItems set, the style comes from the item, as the
                        ' ListView itself does. Otherwise each subitem's own font style is used.
                        If lvList.Items(intLineCurrent).UseItemStyleForSubItems Then
                            ftsContentListFont = lvList.Items(intLineCurrent).SubItems(0).Font.Style
                            ftsContentListFont = lvList.Items(intLineCurrent).Font.Style
                        Else
                            ftsContentListFont = lvList.Items(intLineCurrent).SubItems(ii).Font.Style
                        End If
                        ' The text color always comes from the subitem itself. The fill color
                        ' follows the same item-or-subitem rule as the font style.
                        rectFontColor.Color = lvList.Items(intLineCurrent).SubItems(ii).ForeColor

                        If lvList.Items(intLineCurrent).UseItemStyleForSubItems Then
                            rectBkColor.Color = lvList.Items(intLineCurrent).SubItems(0).BackColor
                        Else
                            rectBkColor.Color = lvList.Items(intLineCurrent).SubItems(ii).BackColor
                        End If
                        ' The first column's alignment is fixed by the constructor flag and
                        ' ignores the column's TextAlign. The other columns map Left, Center and
                        ' Right to near, center and far formats, with center as the fallback.
                        If ii = 0 Then
                            If blnFristColumnCenterTF Then
                                strFormatAgin = strCenter
                            Else
                                strFormatAgin = strNear
                            End If
                        Else
                            Select Case (lvList.Columns(ii).TextAlign)
                                Case HorizontalAlignment.Center
                                    strFormatAgin = strCenter
                                Case HorizontalAlignment.Left
                                    strFormatAgin = strNear
                                Case HorizontalAlignment.Right
                                    strFormatAgin = strFar
                                Case Else
                                    strFormatAgin = strCenter
                            End Select
                        End If

                        ' Zero-width columns are hidden in print: nothing is drawn and the
                        ' horizontal position does not move.
                        If sngColumnWidth > 0 Then
                            rectBody = New RectangleF(XYPOS_X + sngTmepWidth, sngPosY, sngColumnWidth, sngItemHigh)
                            ' Only non-white backgrounds are filled, inset by 0.1 mm on every side
                            ' so the grid lines stay visible over the fill.
                            If rectBkColor.Color.ToArgb <> Color.White.ToArgb Then
                                ev.Graphics.FillRectangle(rectBkColor, rectBody.X + 0.1F, rectBody.Y + 0.1F, rectBody.Width - 0.2F, rectBody.Height - 0.2F)
                                aryFilePrint.Add(New MyCode("FillRectangle", intPageCurrent, New Drawing.SolidBrush(rectBkColor.Color), rectBody.X + 0.1, rectBody.Y + 0.1, rectBody.Width - 0.2, rectBody.Height - 0.2))
                            End If

                            ' Multi-line text always uses 8 points and relies on the row rectangle
                            ' to hold it. Single-line text is sized by width in mm against its
                            ' byte count.
                            If InStr(strText, vbNewLine) > 0 Then
                                ev.Graphics.DrawString(strText, New Drawing.Font("돋움체", 8, ftsContentListFont, Drawing.GraphicsUnit.Point), rectFontColor, rectBody, strFormatAgin)
                                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Drawing.Font("돋움체", 8, ftsContentListFont, Drawing.GraphicsUnit.Point), rectFontColor, rectBody, strFormatAgin))
                            Else
                                ' Single-line text is 8 points above 1.7 times the byte count, 7
                                ' points above 1.2 times, and 6 points otherwise. For example, a
                                ' 10-byte text in a 15 mm cell fails 17 but passes 12, so it
                                ' prints at 7 points.
                                If sngColumnWidth > System.Text.Encoding.Default.GetByteCount(strText) * 1.7 Then
                                    ev.Graphics.DrawString(strText, New Drawing.Font("돋움체", 8, ftsContentListFont, Drawing.GraphicsUnit.Point), rectFontColor, rectBody, strFormatAgin)
                                    aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Drawing.Font("돋움체", 8, ftsContentListFont, Drawing.GraphicsUnit.Point), rectFontColor, rectBody, strFormatAgin))
                                Else
                                    If sngColumnWidth > System.Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                                        ev.Graphics.DrawString(strText, New Drawing.Font("돋움체", 7, ftsContentListFont, Drawing.GraphicsUnit.Point), rectFontColor, rectBody, strFormatAgin)
                                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Drawing.Font("돋움체", 7, ftsContentListFont, Drawing.GraphicsUnit.Point), rectFontColor, rectBody, strFormatAgin))
                                    Else
                                        ev.Graphics.DrawString(strText, New Drawing.Font("돋움체", 6, ftsContentListFont, Drawing.GraphicsUnit.Point), rectFontColor, rectBody, strFormatAgin)
                                        aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strText, New Drawing.Font("돋움체", 6, ftsContentListFont, Drawing.GraphicsUnit.Point), rectFontColor, rectBody, strFormatAgin))
                                    End If
                                End If
                            End If

                            ' Each cell draws only its right and bottom edges. The top and left
                            ' sides come from the header's lines and the outer frame drawn after
                            ' the loop.
                            ev.Graphics.DrawLine(pen_Line, rectBody.X + rectBody.Width, rectBody.Y, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height)
                            aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X + rectBody.Width, rectBody.Y, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height))

                            ev.Graphics.DrawLine(pen_Line, rectBody.X, rectBody.Y + rectBody.Height, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height)
                            aryFilePrint.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, rectBody.X, rectBody.Y + rectBody.Height, rectBody.X + rectBody.Width, rectBody.Y + rectBody.Height))

                            sngTmepWidth += sngColumnWidth
                        End If

                    End If
                Next
                ' Row done. The While test checks whether the next row still fits above the usable
                ' height.
                sngPosY += sngItemHigh
                intLineCurrent += 1
            End While

            ' On page 1 the frame starts below the reserved title height, so it encloses only the
            ' header and rows. Its height is wherever the cursor stopped, which keeps a short last
            ' page tightly framed.
            If intPageCurrent = 1 Then
                ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y + sngTmepTitleHeight, _
                    sngTableWidth, sngPosY - (XYPOS_Y + sngTmepTitleHeight))
                aryFilePrint.Add(New MyCode("DrawRectangle", intPageCurrent, pen_Header, XYPOS_X, XYPOS_Y + sngTmepTitleHeight, _
                    sngTableWidth, sngPosY - (XYPOS_Y + sngTmepTitleHeight)))
            Else

                ' Later pages have no title area, so the frame starts at the top margin.
                ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y, sngTableWidth, sngPosY - XYPOS_Y)
                aryFilePrint.Add(New MyCode("DrawRectangle", intPageCurrent, pen_Header, XYPOS_X, XYPOS_Y, sngTableWidth, sngPosY - XYPOS_Y))
            End If
            sngPosY += 3

            ' The footer band is 5 mm high at a fixed spot, the top margin plus the usable height,
            ' which is just below the lowest row a page can hold.
            If bInWayWidth Then
                rectBody = New RectangleF(XYPOS_X, XYPOS_Y + A4_SIDE_SHORT, sngTableWidth, 5)
            Else
                rectBody = New RectangleF(XYPOS_X, XYPOS_Y + A4_SIDE_LONG, sngTableWidth, 5)
            End If
            ' The page number prints as "current / total", with the total taken from the page
            ' count computed in InitPrint.
            ev.Graphics.DrawString(intPageCurrent & " / " & intPageCount,
            fnt_Contents, Brushes.Black, rectBody, strCenter)

            aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, intPageCurrent & " / " & intPageCount,
            fnt_Contents, Brushes.Black, rectBody, strCenter))


            ' The three tail strings share the footer band with the page number and are placed
            ' left, center and right by their string formats.
            If strTailLeft.Length > 0 Or strTailCenter.Length > 0 Or strTailRight.Length > 0 Then
                ev.Graphics.DrawString(strTailLeft,
                fnt_Contents, Brushes.Black, rectBody, strNear)
                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTailLeft, fnt_Contents, Brushes.Black, rectBody, strNear))

                ev.Graphics.DrawString(strTailCenter, fnt_Contents, Brushes.Black, rectBody, strCenter)
                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTailCenter, fnt_Contents, Brushes.Black, rectBody, strCenter))

                ev.Graphics.DrawString(strTailRight, fnt_Contents, Brushes.Black, rectBody, strFar)
                aryFilePrint.Add(New MyCode("DrawString", intPageCurrent, strTailRight, fnt_Contents, Brushes.Black, rectBody, strFar))
            End If


            ' Rows remain, so ask for another page. Otherwise reset the page and row counters so
            ' the same instance can run again from page 1, for example printing after a preview.
            ' The page count stays, as the next run has the same pages.
            If intLineCurrent <= intLineAll Then
                intPageCurrent += 1
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
                intPageCurrent = 1
                intLineCurrent = 0

            End If
            ' The cursor returns to the top margin for the next page. The handler also sets it at
            ' the start of every call.
            sngPosY = XYPOS_Y
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT2:pd_PrintPage:0" & ex.Message & vbNewLine, ex)

        End Try
    End Sub

End Class
