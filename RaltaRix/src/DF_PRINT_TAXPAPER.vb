' Lays out and prints paper invoice forms, titled "세금계산서" or "계  산  서", one queued stTaxInfo
' record per page, with all coordinates in millimetres. The caller picks the tax or non-tax layout
' in the constructor or through fnSetTaxTF, picks copies through fnSetTarget and fnSetTargetBigo,
' queues records with fnAddContents, then calls sbPrintDocument for a preview or
' sbPriceDocumnetDirect to print without a dialog. Each PrintPage event runs pd_PrintPage, which
' takes the record at intIndex, pads its number fields to fixed widths, and for each chosen copy
' calls sbPrintTable, sbPrintTableLabel and sbPrintTableContents in that order. The fonts, pens
' and StringFormats are built once by InintPrint and shared by every page. The pen colours are
' reset for each copy, so grid and labels come out blue on the top copy and red on the bottom one.
Imports System.Drawing.Printing


Public Class DF_PRINT_TAXPAPER


    'A4용지 
    Const A4_SIDE_LONG = 257
    Const A4_SIDE_SHORT = 190

    'A4용지 리스트 / A4용지 비율
    Dim intListToA4Rate As Single = 1


    ''' <summary>
    ''' Built once in InintPrint and shared by every page. Their sizes are in points, so switching
    ''' the page to millimetres in pd_PrintPage does not rescale the text.
    ''' </summary>
    Dim fnt_Title As Font
    Dim fnt_Header As Font
    Dim fnt_Contents As Font

    ''' <summary>
    ''' Widths are in page units, so once PageUnit is Millimeter they draw 0.4, 0.2 and 0.1 mm
    ''' lines. sbPrintTable overwrites the colour of pen_Header and pen_Line for each copy, and the
    ''' new colour stays until the next copy changes it again.
    ''' </summary>
    Dim pen_Header As Pen
    Dim pen_Line As Pen
    Dim pen_Dot As Pen


    ''' <summary>
    ''' strCenter, strFar and strNear all centre text vertically and differ only in horizontal
    ''' alignment. When a string is drawn at a point rather than in a rectangle, strCenter centres
    ''' the text on that point, which is how the labels are placed in the middle of their cells.
    ''' </summary>
    Dim strCenter As New StringFormat
    Dim strFar As New StringFormat
    Dim strNear As New StringFormat
    Dim strAlign As New StringFormat

    '사각형 위치값
    Dim XYPOS_CENTER As Single = 0

    Dim XYPOS_X As Single = 0
    Dim XYPOS_Y As Single = 0

    ''' <summary>
    ''' Row height in mm for the four company-information rows. sbPrintTable uses it for the grid
    ''' lines and sbPrintTableContents uses it for the text boxes, so a change moves both together.
    ''' </summary>
    Dim LEN_ItemHigh As Single = 8


    ''' <summary>
    ''' Chooses the tax layout: when True, the extra tax-amount column, its digit cells and its
    ''' labels are drawn, and item field 6 is printed.
    ''' </summary>
    Dim isTaxPaper As Boolean = True

    ''' <summary>
    ''' Copies to print: 1 prints only the top copy at y 15, 2 only the bottom copy at y 155, and 3
    ''' both. With any other value the pages still advance but stay blank.
    ''' </summary>
    Dim intTarget As Integer = 3
    ''' <summary>
    ''' Decides which copy shows Bigo when intTarget is not 3: 1 means the top copy and 2 the bottom
    ''' one. With the default of 3, the remark is printed only when intTarget is also 3.
    ''' </summary>
    Dim intTargetBigo As Integer = 3

    ''' <summary>
    ''' Records queued by fnAddContents, one per printed page. intIndex is the cursor that
    ''' pd_PrintPage moves forward across the pages of one print run.
    ''' </summary>
    Dim aryContents As New ArrayList
    Dim intIndex As Integer = 0


    '생성자
    Public Sub New(ByVal isInTaxPaper As Boolean)
        isTaxPaper = isInTaxPaper
        Call InintPrint()

    End Sub

    ''' <summary>
    ''' Creates the shared fonts, pens and alignments. Any failure is rethrown with this method's
    ''' tag prefixed to the message, and the original exception is kept as the inner one.
    ''' </summary>
    Private Sub InintPrint()

        ' 인쇄 폰트 정의
        Try
            fnt_Title = New Font("돋움체", 20, FontStyle.Bold, GraphicsUnit.Point) '제목용
            fnt_Header = New Font("돋움체", 10, FontStyle.Bold, GraphicsUnit.Point) '머릿말~
            fnt_Contents = New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point) '내용용

            ' 펜 정의 
            pen_Header = New Pen(Color.Black, 0.4) '제목
            pen_Header.DashStyle = Drawing2D.DashStyle.Solid  '테두리용

            pen_Line = New Pen(Color.Black, 0.2) '제목
            pen_Line.DashStyle = Drawing2D.DashStyle.Solid  '테두리용

            pen_Dot = New Pen(Color.Black, 0.1) '점선
            pen_Dot.DashStyle = Drawing2D.DashStyle.Dot '점선형

            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center

            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center

            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center


        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:InintPrint:0" & ex.Message & vbCrLf, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Each call makes a new PrintDocument wired to pd_PrintPage. Rendering the preview walks
    ''' intIndex through every record and pd_PrintPage sets it back to 0 after the last page.
    ''' Because of that, pd.Print after an OK result starts again from the first record.
    ''' </summary>
    Public Sub sbPrintDocument()
        Dim pd As New PrintDocument()


        '/////////////////////////////////////

        AddHandler pd.PrintPage, AddressOf pd_PrintPage '이벤트 연결
        '페인트페이지함수 이벤트 연결

        Try

            Dim dlg As New PrintPreviewDialog()
            pd.DocumentName = "세금계산서 출력"

            pd.DefaultPageSettings.Landscape = False


            dlg.Document = pd
            ' Failure to load the icon is swallowed so the preview still opens without it.
            Try
                dlg.Icon = New System.Drawing.Icon(Application.StartupPath & "\icon.ico") '출력 화면 아이콘
            Catch ex As Exception

            End Try

            dlg.WindowState = FormWindowState.Maximized
            Dim result As DialogResult = dlg.ShowDialog()

            ' Invokes the Print method to actually start the printing 

            If result = DialogResult.OK Then
                pd.Print()
            End If


        Catch ex As Exception

            Throw New Exception("DF_PRINT_TAXPAPER:sbPrintDocument:0" & ex.Message & vbCrLf, ex)

        End Try


    End Sub
    ''' <summary>
    ''' Prints straight to the default printer in portrait mode with the same page handler, without
    ''' showing any dialog.
    ''' </summary>
    Public Sub sbPriceDocumnetDirect()
        Dim pd As New PrintDocument()


        '/////////////////////////////////////
        pd.DocumentName = "세금계산서 출력"

        pd.DefaultPageSettings.Landscape = False

        AddHandler pd.PrintPage, AddressOf pd_PrintPage '이벤트 연결
        '페인트페이지함수 이벤트 연결


        Try
            pd.Print()

        Catch ex As Exception

            Throw New Exception("DF_PRINT_TAXPAPER:sbPriceDocumnetDirect:0" & ex.Message & vbCrLf, ex)
        End Try


    End Sub
    ''' <summary>
    ''' Draws one record per call. It sets HasMorePages until the last record has been drawn, then
    ''' sets intIndex back to 0 so the next print run starts from the first record.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As PrintPageEventArgs)
        Dim iSpace As Single
        Dim lSpace As Single
        Dim snglength As Single


        Dim tiResult As stTaxInfo

        Try

            ' With no queued records the page is left blank and printing stops after this single
            ' page.
            If aryContents.Count = 0 Then
                ev.HasMorePages = False
                Exit Sub
            End If


            iSpace = 0
            lSpace = 0
            snglength = 0

            ' Unboxing the structure gives a local copy, so the padding below never changes the
            ' record stored in aryContents. A second run, such as print after preview, pads the
            ' original values again instead of padding them twice. TaxItems is an ArrayList and is
            ' still shared with the stored record.
            tiResult = DirectCast(aryContents(intIndex), stTaxInfo)

            ' Every coordinate and size in the drawing methods is in millimetres from here on.
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter


            With tiResult

                ' Right-aligns each value in a fixed width so that every character lands in one
                ' grid cell in fnPrintTextPerGap. For example, "1500000" becomes four spaces plus
                ' "1500000" in the 11 supply-amount cells. A value longer than the width keeps
                ' only its last characters, so "123456789012" becomes "23456789012". Nothing pads
                ' to all spaces.
                .BookNumberSerial = Strings.Right("       " & .BookNumberSerial, 7)
                .TotalPrice = Strings.Right("           " & .TotalPrice, 11)
                .TaxPrice = Strings.Right("           " & .TaxPrice, 10)


                ' Top copy at y 15 drawn with blue lines. Its labels start 0.5 mm lower, at 15.5,
                ' so their y offsets are measured from a slightly different origin than the
                ' grid's.
                If intTarget = 1 Or intTarget = 3 Then
                    sbPrintTable(ev, 20, 15, Color.Blue, tiResult)

                    sbPrintTableLabel(ev, 20, 15.5, True)
                    sbPrintTableContents(ev, 20, 15, True, tiResult)
                End If

                ' Bottom copy at y 155, drawn the same way in red, with the copy name changed by
                ' isTop = False.
                If intTarget = 2 Or intTarget = 3 Then
                    sbPrintTable(ev, 20, 155, Color.Red, tiResult)

                    sbPrintTableLabel(ev, 20, 155.5, False)
                    sbPrintTableContents(ev, 20, 155, False, tiResult)
                End If


            End With

            ' Moves the cursor forward only while records remain. Otherwise it stops and resets
            ' the cursor for the next run.
            If (intIndex + 1) < aryContents.Count Then
                '출력여백영역
                intIndex += 1
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
                intIndex = 0

            End If

        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:pd_PrintPage:0" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the ruled grid of one copy, 153 by 119.5 mm, from the top-left corner (sngStartX,
    ''' sngStartY). Horizontal lines are placed by adding to lSpace step by step, so one changed
    ''' step moves every line below it. Vertical lines are then placed as absolute x offsets from
    ''' sngStartX.
    ''' </summary>
    Private Sub sbPrintTable(ByVal ev As PrintPageEventArgs, ByVal sngStartX As Single, ByVal sngStartY As Single, ByVal LineColor As Color, ByVal stContents As stTaxInfo)

        Dim PRINT_LEN_X As Single = 153
        Dim PRINT_LEN_Y As Single = 119.5

        Dim iSpace As Single = sngStartX
        Dim lSpace As Single = sngStartY

        Try
            ' Both pens keep this colour until the next copy sets it again, and
            ' sbDrowLineTopToBottom draws with pen_Line.
            pen_Header.Color = LineColor
            pen_Line.Color = LineColor


            lSpace = sngStartY '다음 세로선의 시작점 저장

            '도장
            Try
                ' The stamp image is 22 mm square, drawn 59 mm in and 12 mm down, over the left
                ' company block. Any error here, such as a missing image, is ignored so the form
                ' still prints.
                ev.Graphics.DrawImage(stContents.imgDojang, iSpace + 59, lSpace + 9 + 3, 22, 22)
            Catch ex As Exception

            End Try

            '고정라인의 가로길이가 무조건 길이와 같음
            ev.Graphics.DrawRectangle(pen_Header, sngStartX, sngStartY, PRINT_LEN_X, PRINT_LEN_Y) '전체 테두리

            ' The first line, at y+4.5, only spans x+110 to the right edge and splits the
            ' book-number header. The full-width line at y+9 closes the header band.
            lSpace += 4.5
            ev.Graphics.DrawLine(pen_Line, sngStartX + 110, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 4.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            ' Rows y+17, y+25 and y+33 are cut in two, from 4.5 to 76 and from 80.5 to 153. The
            ' 4.5 mm strips at the outer edge and between 76 and 80.5 stay open for the vertical
            ' side titles.
            lSpace += LEN_ItemHigh
            ev.Graphics.DrawLine(pen_Line, iSpace + 4.5F, lSpace, iSpace + 76, lSpace)
            ev.Graphics.DrawLine(pen_Line, iSpace + 80.5F, lSpace, iSpace + PRINT_LEN_X, lSpace)

            lSpace += LEN_ItemHigh
            ev.Graphics.DrawLine(pen_Line, iSpace + 4.5F, lSpace, iSpace + 76, lSpace)
            ev.Graphics.DrawLine(pen_Line, iSpace + 80.5F, lSpace, iSpace + PRINT_LEN_X, lSpace)

            lSpace += LEN_ItemHigh
            ev.Graphics.DrawLine(pen_Line, iSpace + 4.5F, lSpace, iSpace + 76, lSpace)
            ev.Graphics.DrawLine(pen_Line, iSpace + 80.5F, lSpace, iSpace + PRINT_LEN_X, lSpace)

            lSpace += LEN_ItemHigh
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            ' y+45.5 and y+50 split the date and amount band. The piece from 75 to 116.5 at y+50
            ' only closes the tax cells, so it is drawn only on tax paper.
            lSpace += 4.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + 73, lSpace)
            ev.Graphics.DrawLine(pen_Line, sngStartX + 75, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 4.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + 73, lSpace)
            If isTaxPaper Then
                ev.Graphics.DrawLine(pen_Line, sngStartX + 75, lSpace, sngStartX + 116.5F, lSpace)
            End If

            ' y+57 closes the amount band. The lines at y+63 and then every 7.5 mm up to y+108
            ' form the item header row and six item rows. The short line at y+112, up to 118.5,
            ' splits the total band under the payment columns.
            lSpace += 7
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 6
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 7.5
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + PRINT_LEN_X, lSpace)

            lSpace += 4
            ev.Graphics.DrawLine(pen_Line, sngStartX, lSpace, sngStartX + 118.5F, lSpace)


            '세로의 고정이 가로길이
            iSpace = sngStartX
            lSpace = sngStartY

            iSpace += 4.5
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 9, 32)

            ' The item columns run from y+57 down to y+108, at x 10.5, 47, 57.5, 70.5, 90.5, 118.5
            ' and, on tax paper, 140. The line at 118.5 reaches 11.5 mm further, to the bottom
            ' border at y+119.5.
            iSpace = sngStartX + 10.5  '작 성
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 57, 51)

            iSpace += 36.5 '품  목 
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 57, 51)

            iSpace += 10.5 '규  격
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 57, 51)

            iSpace += 13 '수  량
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 57, 51)

            iSpace += 20 '단  가
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 57, 51)

            iSpace += 28 '공급가액
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 57, 51 + 11.5)

            If isTaxPaper Then
                iSpace += 21.5 '세  액
                sbDrowLineTopToBottom(ev, iSpace, lSpace + 57, 51)
            End If

            '합계...
            iSpace = sngStartX

            ' The company block uses lines at x 16.5, 76, 80.5 and 92.5, from y+9 to y+41, which
            ' separate the side titles and field names from the values.
            iSpace += 16.5
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 9, LEN_ItemHigh * 4)

            iSpace += 59.5
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 9, LEN_ItemHigh * 4)

            iSpace += 4.5
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 9, LEN_ItemHigh * 4)

            iSpace += 12
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 9, LEN_ItemHigh * 4)


            iSpace = sngStartX
            iSpace += 49.5
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 17, LEN_ItemHigh)

            iSpace += 3
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 17, 8)


            iSpace = sngStartX

            iSpace += 125.5
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 17, LEN_ItemHigh)

            iSpace += 3
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 17, LEN_ItemHigh)


            iSpace = sngStartX

            iSpace += 41.5
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 33, LEN_ItemHigh)

            iSpace += 3
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 33, LEN_ItemHigh)


            iSpace = sngStartX

            iSpace += 116.5
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 33, LEN_ItemHigh)

            iSpace += 3
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 33, LEN_ItemHigh)


            iSpace = sngStartX
            iSpace += 110
            sbDrowLineTopToBottom(ev, iSpace, lSpace, 4.5)

            iSpace += ((PRINT_LEN_X - 110) / 7) * 3
            sbDrowLineTopToBottom(ev, iSpace, lSpace, 4.5)

            iSpace = sngStartX + 110
            For i As Integer = 0 To 6
                sbDrowLineTopToBottom(ev, iSpace, lSpace + 4.5, 4.5)
                iSpace += ((PRINT_LEN_X - 110) / 7)
            Next


            ' The band from y+41 to y+57 has dividers at x 20 (date), 73 and 75 (supply amount),
            ' and 116.5 on tax paper (tax amount).
            iSpace = sngStartX
            iSpace += 20
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 41, 16)

            '규격 숫자 범위
            iSpace += 53
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 41, 16)

            '규격 숫자 범위
            iSpace += 2
            sbDrowLineTopToBottom(ev, iSpace, lSpace + 41, 16)

            '세 금 계 산 서 부분
            If isTaxPaper Then
                iSpace += 41.5
                sbDrowLineTopToBottom(ev, iSpace, lSpace + 41, 16)
            End If


            ' Eleven lines from x 25.5, each 190/44, about 4.318 mm, apart, mark the digit cells
            ' for the supply amount; the last one is at about 68.68. The first cell, from 20 to
            ' 25.5, is left for the blank-cell count.
            iSpace = sngStartX + 20 + 5.5

            For i As Integer = 0 To 10
                sbDrowLineTopToBottom(ev, iSpace, lSpace + 41 + 4.5, 11.5)
                iSpace += 190 / 44 'A4...
            Next

            '세금계산서 부분 임~
            '숫자부분
            If isTaxPaper Then
                ' Ten tax digit cells of 4.15 mm fill the 41.5 mm from x 75. The loop adds before
                ' it draws, so its nine lines fall at 79.15 through 112.35.
                iSpace = sngStartX + 20 + 53 + 2

                For i As Integer = 0 To 8
                    iSpace += 41.5 / 10

                    sbDrowLineTopToBottom(ev, iSpace, lSpace + 41 + 4.5, 11.5)
                Next
            End If


            '이 금액을 영수함
            iSpace = sngStartX

            ' Four lines at multiples of 142.2/6 = 23.7 mm (23.7, 47.4, 71.1, 94.8) divide the
            ' total band into five payment cells. The label centres in sbPrintTableLabel sit 11.85
            ' mm into each cell.
            For i As Integer = 0 To 3
                iSpace += 142.2 / 6

                sbDrowLineTopToBottom(ev, iSpace, lSpace + 93 + 15, 11.5)

            Next


        Catch ex As Exception

            Throw New Exception("DF_PRINT_TAXPAPER:sbPrintTable:0" & ex.Message & vbCrLf, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Prints the fixed captions of one copy in blue on the top copy and red on the bottom one.
    ''' Positions are offsets in mm from the start point and match the grid drawn by sbPrintTable,
    ''' so moving a grid line means moving the matching captions too.
    ''' </summary>
    Private Sub sbPrintTableLabel(ByVal ev As PrintPageEventArgs, ByVal sngStartX As Single, ByVal sngStartY As Single, ByVal isTop As Boolean)

        Dim PRINT_LEN_X As Single = 153
        Dim PRINT_LEN_Y As Single = 112

        Dim iSpace As Single = sngStartX
        Dim lSpace As Single = sngStartY

        Dim brush As Brush = IIf(isTop = True, Brushes.Blue, Brushes.Red)

        '폰트 색
        '영수증 보관용 빨간
        '별지 11호 서식

        Try

            lSpace = sngStartY '다음 세로선의 시작점 저장

            iSpace = sngStartX
            '소제목부분
            ev.Graphics.DrawString("[별지 제11호 서식]", fnt_Contents, brush, iSpace, lSpace - 4.5 + 2.5, strNear)

            ' The title switches with isTaxPaper. The caption under the copy name reads "공급받는자" on
            ' the top copy and "공 급 자" on the bottom one.
            If isTaxPaper Then
                '세금계산서
                ev.Graphics.DrawString("세금계산서", fnt_Title, brush, iSpace + 35, lSpace + 4.5 + 0.5, strCenter)
            Else
                '계산서
                ev.Graphics.DrawString("계  산  서", fnt_Title, brush, iSpace + 35, lSpace + 4.5 + 0.5, strCenter)
            End If
            ev.Graphics.DrawString("(    )", fnt_Title, brush, iSpace + 80, lSpace + 4.5 + 0.5, strCenter)

            '대제목부분
            ev.Graphics.DrawString(IIf(isTop = True, "공급받는자", "공 급 자"), fnt_Contents, brush, iSpace + 80, lSpace + 2.5, strCenter)
            ev.Graphics.DrawString("보 관 용", fnt_Contents, brush, iSpace + 80, lSpace + 4 + 2.5, strCenter)

            ev.Graphics.DrawString("책번호", fnt_Contents, brush, iSpace + 103, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("일련번호", fnt_Contents, brush, iSpace + 103, lSpace + 4.5 + 2.25, strCenter)

            ev.Graphics.DrawString("권", fnt_Contents, brush, iSpace + 123, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("호", fnt_Contents, brush, iSpace + 150, lSpace + 2.25, strCenter)


            '/////////////////////////////////////////////////////////////
            ev.Graphics.DrawString("공", fnt_Contents, brush, iSpace + 2.25, lSpace + 17, strCenter)
            ev.Graphics.DrawString("급", fnt_Contents, brush, iSpace + 2.25, lSpace + 25, strCenter)
            ev.Graphics.DrawString("자", fnt_Contents, brush, iSpace + 2.25, lSpace + 33, strCenter)

            ev.Graphics.DrawString("공", fnt_Contents, brush, iSpace + 80.5 - 2.25, lSpace + 17, strCenter)
            ev.Graphics.DrawString("급", fnt_Contents, brush, iSpace + 80.5 - 2.25, lSpace + 21, strCenter)
            ev.Graphics.DrawString("받", fnt_Contents, brush, iSpace + 80.5 - 2.25, lSpace + 25, strCenter)
            ev.Graphics.DrawString("는", fnt_Contents, brush, iSpace + 80.5 - 2.25, lSpace + 29, strCenter)
            ev.Graphics.DrawString("자", fnt_Contents, brush, iSpace + 80.5 - 2.25, lSpace + 33, strCenter)


            '1행
            ev.Graphics.DrawString("등록번호", fnt_Contents, brush, iSpace + 4.5 + 6, lSpace + 9 + 4, strCenter)
            ev.Graphics.DrawString("등록번호", fnt_Contents, brush, iSpace + 81 + 6, lSpace + 9 + 4, strCenter)

            '2행
            ev.Graphics.DrawString("상  호", fnt_Contents, brush, iSpace + 4.5 + 6, lSpace + 17 + 2, strCenter)
            ev.Graphics.DrawString("상  호", fnt_Contents, brush, iSpace + 81 + 6, lSpace + 17 + 2, strCenter)

            ev.Graphics.DrawString("성", fnt_Contents, brush, iSpace + 49 + 2.25, lSpace + 17 + 2, strCenter)
            ev.Graphics.DrawString("성", fnt_Contents, brush, iSpace + 125 + 2.25, lSpace + 17 + 2, strCenter)

            ev.Graphics.DrawString("(법인명)", fnt_Contents, brush, iSpace + 4.5 + 6, lSpace + 17 + 6, strCenter)
            ev.Graphics.DrawString("(법인명)", fnt_Contents, brush, iSpace + 81 + 6, lSpace + 17 + 6, strCenter)

            ev.Graphics.DrawString("명", fnt_Contents, brush, iSpace + 49 + 2.25, lSpace + 17 + 6, strCenter)
            ev.Graphics.DrawString("명", fnt_Contents, brush, iSpace + 125 + 2.25, lSpace + 17 + 6, strCenter)

            '3행
            ev.Graphics.DrawString("사업장", fnt_Contents, brush, iSpace + 4.5 + 6, lSpace + 25 + 2, strCenter)
            ev.Graphics.DrawString("사업장", fnt_Contents, brush, iSpace + 81 + 6, lSpace + 25 + 2, strCenter)

            ev.Graphics.DrawString("주 소", fnt_Contents, brush, iSpace + 4.5 + 6, lSpace + 25 + 6, strCenter)
            ev.Graphics.DrawString("주 소", fnt_Contents, brush, iSpace + 81 + 6, lSpace + 25 + 6, strCenter)

            '5행
            ev.Graphics.DrawString("업 태", fnt_Contents, brush, iSpace + 4.5 + 6, lSpace + 33 + 4, strCenter)
            ev.Graphics.DrawString("업 태", fnt_Contents, brush, iSpace + 81 + 6, lSpace + 33 + 4, strCenter)

            ev.Graphics.DrawString("종", fnt_Contents, brush, iSpace + 41 + 2.25, lSpace + 33 + 2, strCenter)
            ev.Graphics.DrawString("종", fnt_Contents, brush, iSpace + 116 + 2.25, lSpace + 33 + 2, strCenter)

            ev.Graphics.DrawString("목", fnt_Contents, brush, iSpace + 41 + 2.25, lSpace + 33 + 6, strCenter)
            ev.Graphics.DrawString("목", fnt_Contents, brush, iSpace + 116 + 2.25, lSpace + 33 + 6, strCenter)

            ' Captions from here on are placed from fixed row tops: y+41 for the amount headers,
            ' y+45.5 for the digit-place names, y+57 for the item headers and y+108 for the
            ' totals.
            lSpace = sngStartY + 41

            '작성연월일
            ev.Graphics.DrawString("작  성", fnt_Contents, brush, iSpace + 10, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("공   급   가   액", fnt_Contents, brush, iSpace + 20 + 26.5, lSpace + 2.25, strCenter)

            If isTaxPaper Then
                ev.Graphics.DrawString("세       액", fnt_Contents, brush, iSpace + 75 + 20.75, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("비       고", fnt_Contents, brush, iSpace + 116.5 + 17.25, lSpace + 2.25, strCenter)
            Else
                ev.Graphics.DrawString("비       고", fnt_Contents, brush, iSpace + 90 + 20.75, lSpace + 2.25, strNear)
            End If


            '년월일
            lSpace += 4.5

            ev.Graphics.DrawString("년 월 일", fnt_Contents, brush, iSpace + 10, lSpace + 2.25, strCenter)

            ev.Graphics.DrawString("공란", fnt_Contents, brush, iSpace + 20 + 2.75, lSpace + 2.25, strCenter)

            ' Each digit-place name is centred in its cell: 25.5 + k × 190/44 + 190/88. For
            ' example, k = 10 gives 25.5 + 43.18 + 2.16 = 70.84, the middle of the last supply
            ' cell.
            ev.Graphics.DrawString("백", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 0) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("십", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 1) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("억", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 2) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("천", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 3) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("백", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 4) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("십", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 5) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("만", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 6) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("천", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 7) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("백", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 8) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("십", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 9) + 2.159090909090909, lSpace + 2.25, strCenter)
            ev.Graphics.DrawString("일", fnt_Contents, brush, iSpace + 25.5 + (190 / 44 * 10) + 2.159090909090909, lSpace + 2.25, strCenter)


            '///////////////////////////////////////////////////////
            If isTaxPaper Then
                ' Tax digit names are centred the same way in 4.15 mm cells, 75 + k × 4.15 +
                ' 2.075. Only ten places exist here, against eleven for the supply amount, which
                ' matches the 10-character padding of TaxPrice.
                ev.Graphics.DrawString("십", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 0) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("억", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 1) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("천", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 2) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("백", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 3) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("십", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 4) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("만", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 5) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("천", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 6) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("백", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 7) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("십", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 8) + 2.075, lSpace + 2.25, strCenter)
                ev.Graphics.DrawString("일", fnt_Contents, brush, iSpace + 75 + (41.5 / 10 * 9) + 2.075, lSpace + 2.25, strCenter)
            End If


            lSpace += 11.5
            '월일품명

            ev.Graphics.DrawString("월 일", fnt_Contents, brush, iSpace + 5.25, lSpace + 3, strCenter)
            ev.Graphics.DrawString("품      목", fnt_Contents, brush, iSpace + 10.5 + 18.25, lSpace + 3, strCenter)

            ev.Graphics.DrawString("규 격", fnt_Contents, brush, iSpace + 47 + 5.25, lSpace + 3, strCenter)
            ev.Graphics.DrawString("수  량", fnt_Contents, brush, iSpace + 57.5 + 6.5, lSpace + 3, strCenter)
            ev.Graphics.DrawString("단  가", fnt_Contents, brush, iSpace + 74.5 + 10, lSpace + 3, strCenter)
            ev.Graphics.DrawString("공급가액", fnt_Contents, brush, iSpace + 90.5 + 14, lSpace + 3, strCenter)

            If isTaxPaper Then
                ev.Graphics.DrawString("세  액", fnt_Contents, brush, iSpace + 118.5 + 10.75, lSpace + 3, strCenter)
                ev.Graphics.DrawString("비 고", fnt_Contents, brush, iSpace + 140 + 6.25, lSpace + 3, strCenter)
            Else
                ev.Graphics.DrawString("비    고", fnt_Contents, brush, iSpace + 118.5 + 10.75, lSpace + 3, strNear)
            End If


            '합계금액
            lSpace = lSpace + 51

            ev.Graphics.DrawString("합계금액", fnt_Contents, brush, iSpace + 0 + 11.85, lSpace + 2, strCenter)
            ev.Graphics.DrawString("현    금", fnt_Contents, brush, iSpace + 23.7 + 11.85, lSpace + 2, strCenter)
            ev.Graphics.DrawString("수    표", fnt_Contents, brush, iSpace + (23.7 * 2) + 11.85, lSpace + 2, strCenter)
            ev.Graphics.DrawString("어    음", fnt_Contents, brush, iSpace + (23.7 * 3) + 11.85, lSpace + 2, strCenter)
            ev.Graphics.DrawString("외상미수금", fnt_Contents, brush, iSpace + (23.7 * 4) + 11.85, lSpace + 2, strCenter)

            ev.Graphics.DrawString("이 금액을     함", fnt_Contents, brush, iSpace + 118.5 + 17, lSpace + (4), strCenter)

        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:sbPrintTableLabel:0" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills one copy with the record's values in black. iSpace starts 0.5 mm further right than
    ''' the grid. New Rectangle takes Integer arguments, so these Single positions are converted
    ''' implicitly and fractions are rounded, with halves going to the even number. For example,
    ''' 20.5 + 20 = 40.5 becomes 40 for the blank-count cell.
    ''' </summary>
    Private Sub sbPrintTableContents(ByVal ev As PrintPageEventArgs, ByVal sngStartX As Single, ByVal sngStartY As Single, ByVal isTop As Boolean, ByVal stContents As stTaxInfo)

        Dim PRINT_LEN_X As Single = 153
        Dim PRINT_LEN_Y As Single = 112

        Dim iSpace As Single = sngStartX
        Dim lSpace As Single = sngStartY

        Dim brush As Brush = Brushes.Black
        Dim rectTemp As RectangleF


        Try


            iSpace += 0.5 '좌 우측 짝수에서 2mm 물린다..

            lSpace = sngStartY '다음 세로선의 시작점 저장


            '책 번 호
            Dim rectSample = New Rectangle(iSpace + 110 - 0.5, lSpace + 0.6, 10, 4)
            rectTemp = rectSample

            ev.Graphics.DrawString(stContents.BookNumberGun, fnt_Contents, Brushes.Black, rectTemp, strFar)

            rectSample = New Rectangle(iSpace + 110 + 18 - 0.5, lSpace + 0.6, 18, 4)
            rectTemp = rectSample

            ev.Graphics.DrawString(stContents.BookNumberHo, fnt_Contents, Brushes.Black, rectTemp, strFar)

            '일련번호
            fnPrintTextPerGap(ev, stContents.BookNumberSerial, iSpace + 110 - 0.5, lSpace + 5, 43, 4.5)

            '1행회사정보
            '///////////////////////////////////////////////////////////////////////////////////

            rectSample = New Rectangle(iSpace + 4.5 + 12, lSpace + 9, 60, LEN_ItemHigh)
            rectTemp = rectSample

            ev.Graphics.DrawString(stContents.LeftCompanyNumber, fnt_Contents, Brushes.Black, rectTemp, strCenter)
            ' The right-hand company values use the same boxes moved 76 mm to the right, so each
            ' left field and its right-hand partner line up row by row.
            rectTemp.X += 76
            ev.Graphics.DrawString(stContents.RightCompanyNumber, fnt_Contents, Brushes.Black, rectTemp, strCenter)

            rectSample = New Rectangle(iSpace + 4.5 + 12, lSpace + 9 + LEN_ItemHigh * 1, 33, LEN_ItemHigh)
            rectTemp = rectSample

            ev.Graphics.DrawString(stContents.LeftCompanyName, fnt_Contents, Brushes.Black, rectTemp, strCenter)
            rectTemp.X += 76
            ev.Graphics.DrawString(stContents.RightCompanyName, fnt_Contents, Brushes.Black, rectTemp, strCenter)

            rectSample = New Rectangle(iSpace + 49.5 + 3, lSpace + 9 + LEN_ItemHigh * 1, 25, LEN_ItemHigh)
            rectTemp = rectSample

            ev.Graphics.DrawString(stContents.LeftCompanyNameOwner, fnt_Contents, Brushes.Black, rectTemp, strCenter)
            rectTemp.X += 76
            ev.Graphics.DrawString(stContents.RightCompanyNameOwner, fnt_Contents, Brushes.Black, rectTemp, strCenter)

            rectSample = New Rectangle(iSpace + 4.5 + 12, lSpace + 9 + LEN_ItemHigh * 2, 60, LEN_ItemHigh)
            rectTemp = rectSample

            ev.Graphics.DrawString(stContents.LeftCompanyAddress, fnt_Contents, Brushes.Black, rectTemp, strNear)
            rectTemp.X += 76
            ev.Graphics.DrawString(stContents.RightCompanyAddress, fnt_Contents, Brushes.Black, rectTemp, strNear)

            rectSample = New Rectangle(iSpace + 4.5 + 12, lSpace + 9 + LEN_ItemHigh * 3, 25, LEN_ItemHigh)
            rectTemp = rectSample
            ev.Graphics.DrawString(stContents.LeftCompanyService, fnt_Contents, Brushes.Black, rectTemp, strCenter)
            rectTemp.X += 76
            ev.Graphics.DrawString(stContents.RightCompanyService, fnt_Contents, Brushes.Black, rectTemp, strCenter)

            rectSample = New Rectangle(iSpace + 41.5 + 3, lSpace + 9 + LEN_ItemHigh * 3, 30, LEN_ItemHigh)
            rectTemp = rectSample
            ev.Graphics.DrawString(stContents.LeftCompanyServiceItem, fnt_Contents, Brushes.Black, rectTemp, strCenter)
            rectTemp.X += 76
            ev.Graphics.DrawString(stContents.RightCompanyServiceItem, fnt_Contents, Brushes.Black, rectTemp, strCenter)

            '/////////////////////////////////////////////////////////////////////////////////////////////

            '연 월 일
            '년 월 일
            rectSample = New Rectangle(iSpace, lSpace + 9 + LEN_ItemHigh * 5 + 0.5, 20, (LEN_ItemHigh - 1))

            rectTemp = rectSample
            ev.Graphics.DrawString(stContents.PubDate, fnt_Contents, Brushes.Black, rectTemp, strCenter)

            '공       급       가       액
            rectTemp = New Rectangle(iSpace + 20, lSpace + 9 + LEN_ItemHigh * 5 + 0.5, 6, LEN_ItemHigh - 1)

            ''그룹슬래시로 처리
            ev.Graphics.DrawString((11 - stContents.TotalPrice.ToString().Trim.Length), fnt_Contents, Brushes.Black, rectTemp, strCenter)
            ' Starts 0.2 mm left of the first digit line so the 11 padded characters, 4.318 mm
            ' apart, line up with the 190/44 grid cells.
            fnPrintTextPerGap(ev, stContents.TotalPrice, iSpace + 20 + 5.5 - 0.2, lSpace + 9 + LEN_ItemHigh * 5 + 0.5, 47.5, 7)

            If isTaxPaper Then
                '세           액
                fnPrintTextPerGap(ev, stContents.TaxPrice, (iSpace + 20 + 53 + 2) - 0.2, lSpace + 9 + LEN_ItemHigh * 5 + 0.5, 41.5, 7)
            End If

            '                        아래 테이블 내용                     혹시나 이값이 틀어지면..
            If intTarget = 3 OrElse intTargetBigo = 1 And isTop = True Or intTargetBigo = 2 And isTop = False Then
                ' On tax paper the remark goes in the cell after the tax digits. Without the tax
                ' column it gets a wider, taller box from x 80 that starts 4 mm higher.
                If isTaxPaper = True Then
                    rectTemp = New Rectangle(iSpace + 140, lSpace + 9 + LEN_ItemHigh * 5 + 0.5, 20, (LEN_ItemHigh - 1))
                Else
                    rectTemp = New Rectangle(iSpace + 80, lSpace + 9 + LEN_ItemHigh * 5 - 4, 70, LEN_ItemHigh + 5)
                End If

                ev.Graphics.DrawString(stContents.Bigo, fnt_Contents, Brushes.Black, rectTemp, strNear)
            End If


            '가장 아래 줄
            lSpace = sngStartY + 9 + LEN_ItemHigh * 4 + 9 + 7 + 7 - 1


            '공   급   가   액
            rectTemp = New Rectangle(iSpace, lSpace, 10, LEN_ItemHigh - 0.5)
            ' Each item must be a "|"-separated string with at least eight fields, because field 7
            ' is read even when field 6 is skipped. A shorter item throws an error that ends up
            ' rethrown with this method's tag. The X steps and widths follow the item columns,
            ' with the text date in the centre, the name left-aligned, the spec centred and the
            ' numbers right-aligned.
            For Each strItem As String In stContents.TaxItems
                rectTemp.X = iSpace
                rectTemp.Width = 10
                ev.Graphics.DrawString(strItem.Split("|")(0).Trim, fnt_Contents, Brushes.Black, rectTemp, strCenter)

                rectTemp.X += 10.5
                rectTemp.Width = 36
                ev.Graphics.DrawString(strItem.Split("|")(1), fnt_Contents, Brushes.Black, rectTemp, strNear)

                rectTemp.X += 36.5
                rectTemp.Width = 10
                ev.Graphics.DrawString(strItem.Split("|")(2), fnt_Contents, Brushes.Black, rectTemp, strCenter)

                rectTemp.X += 10.5
                rectTemp.Width = 12.5
                ev.Graphics.DrawString(strItem.Split("|")(3), fnt_Contents, Brushes.Black, rectTemp, strFar)
                rectTemp.X += 13
                rectTemp.Width = 19.5
                ev.Graphics.DrawString(strItem.Split("|")(4), fnt_Contents, Brushes.Black, rectTemp, strFar)

                rectTemp.X += 20
                rectTemp.Width = 27.5
                ev.Graphics.DrawString(strItem.Split("|")(5), fnt_Contents, Brushes.Black, rectTemp, strFar)

                rectTemp.X += 28
                rectTemp.Width = 21

                If isTaxPaper Then
                    ev.Graphics.DrawString(strItem.Split("|")(6), fnt_Contents, Brushes.Black, rectTemp, strFar)
                End If

                rectTemp.X += 20.5
                rectTemp.Width = 21
                ev.Graphics.DrawString(strItem.Split("|")(7), fnt_Contents, Brushes.Black, rectTemp, strFar)

                ' Only the Y offset carries over to the next item; X and Width are reset at the
                ' top of the loop.
                rectTemp.Y += 7.5
            Next

            '합            계
            lSpace = sngStartY + 9 + LEN_ItemHigh * 4 + 9 + 7 + 7 - 1 + 45 + 5
            '총 금 액 합 
            rectTemp = New Rectangle(iSpace, lSpace, 24, 4)
            ' A 24 mm box, right-aligned, fills the first 23.7 mm payment cell.
            ev.Graphics.DrawString(DF.fnFormatComma(stContents.TotalTotal, 2, False, False), fnt_Contents, Brushes.Black, rectTemp, strFar)


            ' PayTF goes right-aligned in a 20 by 6 mm box that starts 124 mm in from the copy
            ' edge, next to the caption "이 금액을     함".
            rectTemp = New Rectangle(iSpace + 124, lSpace - 3, 20, 6)
            ev.Graphics.DrawString(stContents.PayTF, fnt_Contents, Brushes.Black, rectTemp, strFar)


        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:sbPrintTableContents:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a vertical line with pen_Line from the start point down by sngLength mm, in the colour
    ''' last set by sbPrintTable.
    ''' </summary>
    Private Sub sbDrowLineTopToBottom(ByVal ev As PrintPageEventArgs, ByVal sngStartX As Single, ByVal sngStartY As Single, ByVal sngLength As Single)

        ev.Graphics.DrawLine(pen_Line, sngStartX, sngStartY, sngStartX, sngStartY + sngLength)
    End Sub
    Private Sub sbDrowLineLeftToRight(ByVal ev As PrintPageEventArgs, ByVal sngStartX As Single, ByVal sngStartY As Single, ByVal sngLength As Single)

        ev.Graphics.DrawLine(pen_Line, sngStartX, sngStartY, sngStartX, sngStartY + sngLength)

    End Sub

    ''' <summary>
    ''' Splits sngWidth evenly by the number of characters and draws each one centred in its own
    ''' slot. The callers pad their text so the character count equals the grid's cell count. For
    ''' example, 11 characters over 47.5 mm step 4.318 mm, the same as the 190/44 supply cells. Only
    ''' the first box is built from a rounded Rectangle, so its width is a whole number of mm, while
    ''' each step adds the unrounded width.
    ''' </summary>
    Private Sub fnPrintTextPerGap(ByVal ev As PrintPageEventArgs, ByVal strText As String, ByVal sngStartX As Single, ByVal sngStartY As Single, ByVal sngWidth As Single, ByVal sngHeight As Single)

        Dim rectSample As RectangleF

        Try

            rectSample = New Rectangle(sngStartX, sngStartY, sngWidth / strText.Length, sngHeight)

            For i = 0 To strText.Length - 1

                ev.Graphics.DrawString(strText(i).ToString, fnt_Contents, Brushes.Black, rectSample, strCenter)
                rectSample.X += (sngWidth / strText.Length)

            Next


        Catch ex As Exception
            Throw New Exception("DF_PRINT_TAXPAPER:fnPrintTextPerGap:0" & ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Gets or sets intTarget, which pd_PrintPage reads on every page, so a change takes effect on
    ''' the next page drawn.
    ''' </summary>
    Public Property fnSetTarget() As Integer
        Get

            Return (intTarget)
        End Get

        Set(ByVal Value As Integer)

            intTarget = Value
        End Set
    End Property

    ''' <summary>
    ''' Changes the layout after construction. It affects grid, captions and values together,
    ''' because all three read isTaxPaper.
    ''' </summary>
    Public Property fnSetTaxTF() As Boolean
        Get

            Return (isTaxPaper)
        End Get

        Set(ByVal Value As Boolean)

            isTaxPaper = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds one record to the end of the queue, which becomes one printed page. The queue is never
    ''' cleared, so records added before an earlier run are printed again.
    ''' </summary>
    Public Sub fnAddContents(ByVal pstContests As stTaxInfo)
        aryContents.Add(pstContests)
    End Sub

    ''' <summary>
    ''' Gets or sets intTargetBigo, which sbPrintTableContents reads when intTarget is not 3.
    ''' </summary>
    Public Property fnSetTargetBigo() As Integer
        Get

            Return (intTargetBigo)
        End Get

        Set(ByVal Value As Integer)

            intTargetBigo = Value
        End Set
    End Property

    ''' <summary>
    ''' One page of data. Left fields fill the left company block and Right fields fill the right
    ''' block. BookNumberSerial, TotalPrice and TaxPrice are strings, so pd_PrintPage can pad them
    ''' to 7, 11 and 10 characters. TaxItems holds the "|"-separated item lines, drawn one per 7.5
    ''' mm row.
    ''' </summary>
    Public Structure stTaxInfo
        Public BookNumberGun As String
        Public BookNumberHo As String
        Public BookNumberSerial As String

        Public RightCompanyNumber As String
        Public RightCompanyName As String
        Public RightCompanyNameOwner As String
        Public RightCompanyAddress As String
        Public RightCompanyService As String
        Public RightCompanyServiceItem As String

        Public LeftCompanyNumber As String
        Public LeftCompanyName As String
        Public LeftCompanyNameOwner As String
        Public LeftCompanyAddress As String
        Public LeftCompanyService As String
        Public LeftCompanyServiceItem As String

        Public PubDate As String
        Public PayTF As String

        Public Bigo As String

        ''' <summary>
        ''' Stamp image drawn over the left company block; if drawing it fails, it is skipped.
        ''' </summary>
        Public imgDojang As Image

        Public TotalPrice As String
        Public TaxPrice As String
        Public TotalTotal As String

        Public TaxItems As ArrayList

    End Structure

End Class
