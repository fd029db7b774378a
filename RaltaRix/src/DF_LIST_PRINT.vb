' Prints the rows of a ListView as a ruled table on A4 paper, in landscape or portrait, through a
' PrintDocument. The constructor stores the texts and layout choices, then InintPrint builds
' fonts, pens and string formats and works out the millimetre geometry from the column widths.
' sbPrintDocument shows a preview, and sbPriceDocumnetDirect prints with or without a printer
' dialog; both first shift the table origin by the printer's hard margin and attach pd_PrintPage.
' pd_PrintPage draws one page per call and keeps its place in the list in fields. It resets those
' fields after the last page so the same instance can be rendered again.
Option Explicit On 
Imports System

Imports System.Drawing                 'Type = Color, Font, FontStyle, GraphicsUnit, Graphics Method = DrawString
Imports System.Drawing.Printing        'Type = PrintDocument, PageSettings, PrinterSettings
Imports System.Drawing.Drawing2D       'DashStyle = Dot , Solid

Public Class DF_LIST_PRINT

    ''' <summary>
    ''' Printable table width in millimetres along the long (landscape) and short (portrait) side of
    ''' A4; all drawing below uses GraphicsUnit.Millimeter.
    ''' </summary>
    Private Const A4_SIDE_LONG As Integer = 257
    Private Const A4_SIDE_SHORT As Integer = 190

    ''' <summary>
    ''' Multiplier from ListView pixel widths to millimetres, set in InintPrint so that the sum of
    ''' all column widths fills the table width exactly.
    ''' </summary>
    Private intListToA4Rate As Single = 1 'ListView幅→A4幅変換率
    Private strTitle As String = "" '印刷タイトル
    Private strTargetDate As String = "" '印刷対象日付
    Private strPrintDate As String = "" '印刷時間
    ''' <summary>
    ''' True prints landscape with the long side as the table width; False prints portrait.
    ''' </summary>
    Private bWayWidth As Boolean = True '印刷方向
    Private strHearder As String = "" 'ヘッダー
    Private strTail As String = "" 'フッター
    Private blnFristColumnCenterTF As String = ""
    Private blnAgreeTableTF As Boolean = False
    Private strAtreeTableHeader As String()


    Private lvList As ListView  ' リストビュー
    ''' <summary>
    ''' Rows per page; it is also the number of ruled rows drawn on each page, even when fewer rows
    ''' remain.
    ''' </summary>
    Private PerLine As Integer = 20 ' １ページ行数   
    ''' <summary>
    ''' These counters carry state between successive PrintPage calls: PageLine is the row slot on
    ''' the current page, currNo is the next ListView item to print and recNo is the last item
    ''' index.
    ''' </summary>
    Private PageLine As Integer = 0 ' ページ内現在行
    Private allCount As Integer     ' ページ総数   
    Private pageCount As Integer = 1   ' ページオカウンター   
    Private recNo As Integer = 0    ' 表示レコード数     
    Private currNo As Integer = 0   ' 現在レコード番号

    Private fnt_Title As Font
    Private fnt_Header As Font
    Private fnt_Contents As Font
    Private pen_Header As Pen
    Private pen_Line As Pen
    Private pen_Dot As Pen
    ''' <summary>
    ''' Shared by all cells; pd_PrintPage rewrites its horizontal alignment for each column before
    ''' drawing.
    ''' </summary>
    Private strFormatAgin As New StringFormat()
    Private strCenter As New StringFormat()
    Private strFar As New StringFormat()
    Private strNear As New StringFormat()
    Private strAlign As New StringFormat()

    ''' <summary>
    ''' Top-left corner of the table and the horizontal centre for titles, in millimetres on the
    ''' page; the print methods later replace X and Y with values corrected for the printer's hard
    ''' margin.
    ''' </summary>
    Private XYPOS_CENTER As Single = 0
    Private XYPOS_X As Single = 0
    Private XYPOS_Y As Single = 0
    Private intTotalWidth As Integer = 0
    Private sngItemHeight As Single = 8 'ListViewデータ
    Private sngItemHeightHearder As Single = 8
    ''' <summary>
    ''' Full table height (header band plus PerLine rows) and width, in millimetres.
    ''' </summary>
    Private sngHeight As Single = 0
    Private sngWidth As Single = 0
    Private strText As String = ""

    ''' <summary>
    ''' Keeps callers from creating an instance without a list and page settings.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' The shorter overloads chain to the full one and fill in defaults: empty header text, 8 mm
    ''' rows, a header height equal to the row height, first column not centred and no extra table.
    ''' </summary>
    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal lvinListView As ListView, ByVal intPagePerLine As Integer)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, "", lvinListView, intPagePerLine, 8)
    End Sub

    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal lvinListView As ListView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, "", lvinListView, intPagePerLine, snItemHigh)
    End Sub

    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal strInHeader As String, ByVal lvinListView As ListView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, strInHeader, lvinListView, intPagePerLine, snItemHigh, False, snItemHigh)
    End Sub

    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal strInHeader As String, ByVal lvinListView As ListView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single, ByVal FristColumnCenterTF As Boolean, ByVal ItemHighHeader As Single)
        Me.New(strInTitle, strInTargetDate, strInPrintDate, bInWayWidth, strInTail, strInHeader, lvinListView, intPagePerLine, snItemHigh, FristColumnCenterTF, ItemHighHeader, False)
    End Sub

    ''' <summary>
    ''' Only this overload stores the settings; InintPrint must run after them because it reads
    ''' lvList, PerLine, the row heights and the orientation.
    ''' </summary>
    Public Sub New(ByVal strInTitle As String, ByVal strInTargetDate As String, ByVal strInPrintDate As String, ByVal bInWayWidth As Boolean, ByVal strInTail As String, ByVal strInHeader As String, ByVal lvinListView As ListView, ByVal intPagePerLine As Integer, ByVal snItemHigh As Single, ByVal FristColumnCenterTF As Boolean, ByVal ItemHighHeader As Single, ByVal AgreeTableTF As Boolean, ByVal ParamArray AtreeTableHeader As String())
        strTitle = strInTitle
        strTargetDate = strInTargetDate
        strPrintDate = strInPrintDate
        bWayWidth = bInWayWidth
        strTail = strInTail
        strHearder = strInHeader
        lvList = lvinListView '印刷対象
        PerLine = intPagePerLine
        sngItemHeight = snItemHigh
        blnFristColumnCenterTF = FristColumnCenterTF
        sngItemHeightHearder = ItemHighHeader
        blnAgreeTableTF = AgreeTableTF
        strAtreeTableHeader = AtreeTableHeader
        InintPrint()
    End Sub

    'プリント初期化
    Private Sub InintPrint()
        Dim intI As Integer
        Try
            ' recNo is the last item index, so an empty list gives -1 and pd_PrintPage then draws
            ' nothing.
            recNo = lvList.Items.Count - 1
            ' Page total from the last index. For example, 45 items with 20 per page give recNo
            ' 44, and 44/20 = 2.2, floor 2, plus 1 gives 3 pages; 40 items give 39/20 = 1.95, so 2
            ' pages.
            allCount = Math.Floor(recNo / PerLine) + 1

            ' If creating the bold fonts throws, regular-style fonts are tried; if those also
            ' fail, the first exception is wrapped and rethrown.
            Try
                fnt_Title = New Font("바탕체", 20, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font("바탕체", 10, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
            Catch ex As Exception
                Try
                    fnt_Title = New Font("돋움체", 20, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Header = New Font("돋움체", 10, FontStyle.Regular, GraphicsUnit.Point)
                    fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point)
                Catch exDw As Exception
                    Throw New Exception("DF_LIST_PRINT:InintPrint:0" & ex.Message & vbCrLf, ex)
                End Try
            End Try

            pen_Header = New Pen(Color.Black, 0.4)
            pen_Header.DashStyle = DashStyle.Solid

            pen_Line = New Pen(Color.Black, 0.1)
            pen_Line.DashStyle = DashStyle.Solid

            pen_Dot = New Pen(Color.Black, 0.1)
            pen_Dot.DashStyle = DashStyle.Dot

            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center

            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center

            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center

            strFormatAgin.Alignment = StringAlignment.Center
            strFormatAgin.LineAlignment = StringAlignment.Center

            '創欄合計幅
            For intI = 0 To lvList.Columns.Count - 1
                ' Sum of the pixel widths of every column; zero-width columns add nothing.
                intTotalWidth = intTotalWidth + lvList.Columns(intI).Width
            Next

            'ListViewの印刷
            If bWayWidth Then
                ' For example, columns totalling 514 pixels give 257/514 = 0.5, so a 100-pixel
                ' column prints 50 mm wide.
                intListToA4Rate = A4_SIDE_LONG / intTotalWidth
                XYPOS_X = 20
                XYPOS_Y = 25
                ' Landscape centre: 257/2 + 20 = 148.5 mm from the left of the drawing origin.
                XYPOS_CENTER = 257 / 2 + XYPOS_X

                ' With 20 rows of 8 mm and an 8 mm header band, the table is 168 mm tall.
                sngHeight = (sngItemHeight * (PerLine)) + sngItemHeightHearder
                sngWidth = 257
            Else
                ' Portrait uses the 190 mm width, with a smaller left offset and a larger top
                ' offset than landscape.
                intListToA4Rate = A4_SIDE_SHORT / intTotalWidth
                XYPOS_X = 10
                XYPOS_Y = 35
                XYPOS_CENTER = 190 / 2 + XYPOS_X

                sngHeight = (sngItemHeight * (PerLine)) + sngItemHeightHearder
                sngWidth = 190
            End If
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT:InintPrint:2" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    'PrintPreviewDialogを使って表示してプリント
    Public Sub sbPrintDocument()
        ' The page handler is attached to a fresh document on each call, while the paging state
        ' lives in this instance.
        Dim pd As New PrintDocument
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Dim eDialog As New PrintDialog

        Try
            'Preview DIALOG BOX'
            Dim prev As New PrintPreviewDialog
            pd.DocumentName = strTitle.Trim
            ' The paper orientation follows the same flag that chose the table width.
            pd.DefaultPageSettings.Landscape = bWayWidth
            prev.Document = pd
            Try
                ' A missing or unreadable icon file is ignored so the preview still opens.
                prev.Icon = New Icon(Application.StartupPath & "\icon.ico")
            Catch ex As Exception

            End Try
            If bWayWidth Then
                ' HardMarginX and HardMarginY are in hundredths of an inch, and multiplying by
                ' 0.254 gives millimetres. For example, a margin of 25 is 6.35 mm, which moves X
                ' to 13.65 mm so the table keeps its place relative to the paper edge rather than
                ' the printable area.
                XYPOS_X = 20 - (pd.DefaultPageSettings.HardMarginX * 0.254) '프린터별 출력 1mm오차 보정
                XYPOS_Y = 25 - (pd.DefaultPageSettings.HardMarginY * 0.254) '프린터별 출력 1mm오차 보정
            Else
                XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginX * 0.254) '프린터별 출력 1mm오차 보정
                XYPOS_Y = 35 - (pd.DefaultPageSettings.HardMarginY * 0.254) '프린터별 출력 1mm오차 보정
            End If
            prev.WindowState = FormWindowState.Maximized
            ' The preview renders its pages through pd_PrintPage; the dialog result needs no
            ' further handling here.
            Select Case prev.ShowDialog()
                Case DialogResult.OK
            End Select
        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT:sbPrintDocument:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    'PrintDialogを使わないでプリント
    Public Sub sbPriceDocumnetDirect()
        ' Prints straight to the default printer without a dialog.
        sbPriceDocumnetDirect(False)
    End Sub

    Public Sub sbPriceDocumnetDirect(ByVal isPrintSettingTF As Boolean)
        Dim pd As New PrintDocument
        pd.DocumentName = strTitle.Trim
        pd.DefaultPageSettings.Landscape = bWayWidth
        Dim pdlg As New PrintDialog()
        Dim setup As New PrinterSettings

        AddHandler pd.PrintPage, AddressOf pd_PrintPage     ' PrintPageイベントに関連づけられた関数を設定

        Try
            ' Both branches apply the same hard-margin correction and differ only in the dialog
            ' step; the margins are read from the document's default settings before the user can
            ' pick another printer.
            If isPrintSettingTF Then
                If bWayWidth Then
                    XYPOS_X = 20 - (pd.DefaultPageSettings.HardMarginX * 0.254)   '프린터별 출력 1mm오차 보정
                    XYPOS_Y = 25 - (pd.DefaultPageSettings.HardMarginY * 0.254)   '프린터별 출력 1mm오차 보정
                Else
                    XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginX * 0.254)   '프린터별 출력 1mm오차 보정
                    XYPOS_Y = 35 - (pd.DefaultPageSettings.HardMarginY * 0.254)   '프린터별 출력 1mm오차 보정
                End If
                pdlg.Document = pd
                ' 印刷ダイアログを表示する。[印刷]ボタンがクリックされた場合に印刷処理
                If pdlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Prints only when the dialog returns OK; a cancelled dialog prints nothing.
                    pd.Print()
                End If
            Else
                If bWayWidth Then
                    XYPOS_X = 20 - (pd.DefaultPageSettings.HardMarginX * 0.254)   '프린터별 출력 1mm오차 보정
                    XYPOS_Y = 25 - (pd.DefaultPageSettings.HardMarginY * 0.254)   '프린터별 출력 1mm오차 보정
                Else
                    XYPOS_X = 10 - (pd.DefaultPageSettings.HardMarginX * 0.254)   '프린터별 출력 1mm오차 보정
                    XYPOS_Y = 35 - (pd.DefaultPageSettings.HardMarginY * 0.254)   '프린터별 출력 1mm오차 보정
                End If
                pd.Print()
            End If

        Catch ex As Exception
            Throw New Exception("DF_LIST_PRINT:sbPriceDocumnetDirect:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    'PrintPageイベントが発生した際に実行される関数
    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim sngX As Single = 0 '線を引く
        Dim sngY As Single = 0 '線を引く
        Dim sngWidthTmp As Single = 0.0 ' 表示すべき幅計算用
        Dim sngWidthCurr As Single = 0.0

        Dim rectPrintRect As RectangleF 'Cell領域を定義

        Try
            Dim brushBack As SolidBrush         ' 色設定用
            Dim brushFore As SolidBrush         ' 色設定用
            Dim dfPrint As DF_PRINT

            ' Switches the page to millimetres so every coordinate and size here matches the A4
            ' constants.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter

            ' 1Pageに印刷         
            While (PageLine < PerLine) And (currNo <= recNo)
                'Header
                If (currNo = 0) And (PageLine = 0) Then
                    ' The title, target date and header text appear only above the first page's
                    ' table, because currNo and PageLine are both 0 only once per run.
                    ev.Graphics.DrawString(strTitle, fnt_Title, Brushes.Black, XYPOS_CENTER, XYPOS_Y - 8, strCenter) 'タイトル
                    ev.Graphics.DrawString(strTargetDate, fnt_Header, Brushes.Black, XYPOS_X + sngWidth, XYPOS_Y - 3, strFar)
                    ev.Graphics.DrawString(strHearder, fnt_Header, Brushes.Black, XYPOS_X, XYPOS_Y - 3, strNear)

                    If blnAgreeTableTF Then ' 년월.담당.결제 체크
                        ' DF_PRINT draws its table from the header strings given to the
                        ' constructor, at the table's right edge and 28 mm above the table top.
                        dfPrint = New DF_PRINT(ev)
                        dfPrint.fnPrintAgreeTable(ev, XYPOS_X + sngWidth, XYPOS_Y - 28, strAtreeTableHeader)
                    End If
                End If

                ' Each row restarts at the table's left edge; sngWidthTmp accumulates the
                ' millimetre widths of the columns already drawn.
                sngY = 0 'ListView
                sngX = 0
                sngWidthTmp = 0

                brushBack = New SolidBrush(Color.White)
                brushFore = New SolidBrush(Color.Black)

                ' 1Recordにつながり
                For intJ As Integer = 0 To lvList.Columns.Count - 1

                    ' Column width in millimetres for this row's cell.
                    sngX = lvList.Columns(intJ).Width * intListToA4Rate

                    ' 読み込みレコードの各カラムをstrTextへセッティング
                    strText = DF.fnFormatEnterRestore(lvList.Items.Item(currNo).SubItems(intJ).Text)
                    brushFore.Color = lvList.Items.Item(currNo).SubItems(intJ).ForeColor
                    ' When the item applies its own style to all subitems, the row background
                    ' comes from the first subitem; the text colour always comes from the cell
                    ' itself.
                    If lvList.Items.Item(currNo).UseItemStyleForSubItems Then
                        brushBack.Color = lvList.Items.Item(currNo).SubItems(0).BackColor
                    Else
                        brushBack.Color = lvList.Items.Item(currNo).SubItems(intJ).BackColor
                    End If

                    ' The first column's alignment comes from the constructor flag and the other
                    ' columns' from each column's TextAlign; any other value is centred.
                    If intJ = 0 Then
                        If blnFristColumnCenterTF Then
                            strFormatAgin.Alignment = StringAlignment.Center
                        Else
                            strFormatAgin.Alignment = StringAlignment.Near
                        End If

                    Else
                        Select Case lvList.Columns(intJ).TextAlign
                            Case HorizontalAlignment.Center
                                strFormatAgin.Alignment = StringAlignment.Center

                            Case HorizontalAlignment.Left
                                strFormatAgin.Alignment = StringAlignment.Near

                            Case HorizontalAlignment.Right
                                strFormatAgin.Alignment = StringAlignment.Far

                            Case Else
                                strFormatAgin.Alignment = StringAlignment.Center

                        End Select
                    End If



                    ' 0幅除外
                    If (sngX > 0) Then

                        ' The cell's row slot starts below the header band. For PageLine 3 with 8
                        ' mm rows and an 8 mm header, Y is XYPOS_Y + 3*8 + 8 = XYPOS_Y + 32.
                        rectPrintRect = New RectangleF(XYPOS_X + sngWidthTmp, XYPOS_Y + ((PageLine * sngItemHeight) + sngItemHeightHearder), sngX, sngItemHeight)

                        ' 背景色　白じゃなかったら
                        Dim col As Color = brushBack.Color
                        ' White backgrounds are skipped; other colours fill the cell inset by 0.1
                        ' mm on each side so the grid lines stay visible.
                        If col.ToArgb <> System.Drawing.Color.White.ToArgb Then
                            ev.Graphics.FillRectangle(brushBack, rectPrintRect.X + 0.1F, rectPrintRect.Y + 0.1F, rectPrintRect.Width - 0.2F, rectPrintRect.Height - 0.2F)
                        End If

                        ' Multi-line text always uses the 8-point font inside the cell rectangle.
                        If InStr(strText, vbCrLf, CompareMethod.Binary) > 0 Then
                            ev.Graphics.DrawString(strText, New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point), brushFore, rectPrintRect, strFormatAgin)
                        Else
                            ' Single-line text shrinks when the column is narrow for its length in
                            ' bytes of the system default encoding. A 20 mm column with 10 bytes
                            ' passes 20 > 17 and gets 8 points. With 14 bytes, 20 > 23.8 fails but
                            ' 20 > 16.8 holds, giving 7 points; anything narrower gets 6 points.
                            If sngX > System.Text.Encoding.Default.GetByteCount(strText) * 1.7 Then
                                ev.Graphics.DrawString(strText, New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point), brushFore, rectPrintRect, strFormatAgin)
                            ElseIf sngX > System.Text.Encoding.Default.GetByteCount(strText) * 1.2 Then
                                ev.Graphics.DrawString(strText, New Font("돋움체", 7, FontStyle.Regular, GraphicsUnit.Point), brushFore, rectPrintRect, strFormatAgin)
                            Else
                                ev.Graphics.DrawString(strText, New Font("돋움체", 6, FontStyle.Regular, GraphicsUnit.Point), brushFore, rectPrintRect, strFormatAgin)
                            End If
                        End If
                        ' Zero-width columns are skipped and take no space, so the next visible
                        ' column starts right after the previous one.
                        sngWidthTmp = sngWidthTmp + sngX

                    End If

                Next intJ

                ' Header
                If 0 = PageLine Then

                    ' The header band and the page's grid are drawn once per page, after the
                    ' page's first row; the column text and vertical lines reuse the same width
                    ' arithmetic as the cells.
                    sngX = 0
                    sngWidthTmp = 0
                    ' ヘッダー枠
                    For intJ As Integer = 0 To (lvList.Columns.Count - 1)

                        sngX = lvList.Columns(intJ).Width * intListToA4Rate
                        rectPrintRect = New RectangleF(XYPOS_X + sngWidthTmp, XYPOS_Y + 0.5, sngX, sngItemHeightHearder)

                        ' 0幅除外
                        If (sngX > 0) Then
                            sngY = 0

                            ' 文字表示 幅広い場合あって文字が小さく見える事あって、その場合大きく表示
                            If sngX > System.Text.Encoding.Default.GetByteCount(lvList.Columns(intJ).Text) * 2 Then
                                ' Header text keeps the 10-point header font only when the column
                                ' is wider than twice its byte count; otherwise a font 2 points
                                ' smaller is used.
                                ev.Graphics.DrawString(lvList.Columns(intJ).Text, fnt_Header, Brushes.Black, rectPrintRect, strCenter)
                            Else
                                ev.Graphics.DrawString(lvList.Columns(intJ).Text, New Font(fnt_Header.FontFamily, fnt_Header.Size - 2, fnt_Header.Style), Brushes.Black, rectPrintRect, strCenter)
                            End If

                            ' ヘッダー縦線
                            ev.Graphics.DrawLine(pen_Line, XYPOS_X + sngWidthTmp, XYPOS_Y, XYPOS_X + sngWidthTmp, XYPOS_Y + sngHeight)

                            ' ヘッダーは１列のため幅を計算
                            sngWidthTmp = sngWidthTmp + sngX
                        End If
                    Next intJ

                    'ヘッダー横線
                    sngY = 0
                    ' Line under the header band, 0.5 mm above the first data row's top line,
                    ' which is drawn next.
                    ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngY + sngItemHeightHearder - 0.5F, XYPOS_X + sngWidth, XYPOS_Y + sngY + sngItemHeightHearder - 0.5F)

                    ' データ横線 
                    sngY = sngY + sngItemHeightHearder
                    ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngY, XYPOS_X + sngWidth, XYPOS_Y + sngY)

                    'Contents_横線
                    For intK As Integer = 1 To PerLine - 1

                        ' Lines are ruled for all PerLine rows, so the last page shows empty rows
                        ' below the final item.
                        sngY += sngItemHeight

                        'contents横線
                        ev.Graphics.DrawLine(pen_Line, XYPOS_X, XYPOS_Y + sngY, XYPOS_X + sngWidth, XYPOS_Y + sngY)

                    Next intK

                    ' Heavier frame around the whole table, covering the header and all row slots.
                    ev.Graphics.DrawRectangle(pen_Header, XYPOS_X, XYPOS_Y, sngWidth, sngHeight)
                    ' Page
                    ev.Graphics.DrawString(pageCount & " / " & allCount, fnt_Contents, Brushes.Black, XYPOS_CENTER, XYPOS_Y + sngHeight + 3, strCenter)
                    ' Below the table, 3 mm down: the page number is centred, the tail text is
                    ' right-aligned and the print date is left-aligned.
                    ev.Graphics.DrawString(strTail, fnt_Contents, Brushes.Black, XYPOS_X + sngWidth, XYPOS_Y + sngHeight + 3, strFar)

                    ' 印刷日時
                    ev.Graphics.DrawString(strPrintDate, fnt_Contents, Brushes.Black, XYPOS_X, XYPOS_Y + sngHeight + 3, strNear)

                End If

                ' Advances to the next item and slot; the loop ends when the page is full or the
                ' list is exhausted.
                currNo += 1      ' Line番号△
                PageLine += 1    ' 表示ページは＋1                

            End While

            ' 残りレコードがある場合 ページ数 +1
            If currNo <= recNo Then
                ' More items remain, so the next PrintPage call starts a new page at slot 0.
                pageCount += 1
                PageLine = 0            ' ページ０行
                ev.HasMorePages = True
            Else
                ' After the last page, every counter returns to its start and the page total is
                ' recomputed from the current item count, so another preview or print of this
                ' instance begins at the first row.
                ev.HasMorePages = False
                ' 終了したら初期化
                allCount = 0
                PageLine = 0            ' ページ０行
                pageCount = 1
                currNo = 0
                recNo = lvList.Items.Count - 1
                allCount = Math.Floor(recNo / PerLine) + 1
            End If

        Catch ex As Exception
            ' Any failure while drawing is wrapped with the method name so the caller sees where
            ' printing stopped.
            Throw New Exception("DF_LIST_PRINT:pd_PrintPage:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub
End Class
