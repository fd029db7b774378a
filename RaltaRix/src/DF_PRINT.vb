' Draws printed report elements with GDI+ onto a PrintPageEventArgs page: free text, outlined text
' boxes, dotted cut lines, rows of approval boxes, a four-bar level chart and two kinds of table.
' An instance is built from the page's event args. The constructor switches that Graphics to
' millimetres and creates the fonts, pens and string formats that the instance drawing methods and
' the getter functions share. The instance table copies a VistaList's header and rows, scaling
' column pixel widths to a requested width. The shared table uses no instance state: it lays out
' rows described by MyCode entries whose text encodes cell widths, rules and dividers, and logs
' every drawing call into a caller-supplied list.
Option Explicit On
Imports System.Drawing.Printing
Imports System.Drawing

''' <summary>
''' Instance members depend on the fonts, pens and formats made in the constructor. The shared
''' fnPrintTable overload takes its own pen and builds its own formats, so it can be called without
''' an instance.
''' </summary>
Public Class DF_PRINT

    ''' <summary>
    ''' Selects one of the four preset fonts in fnPrintString and fnPrintStringWithOutLine; any
    ''' other value falls back to Contents.
    ''' </summary>
    Public Enum enStringFont As Integer
        Header = 1
        Title = 2
        Contents = 3
        ContentsSmall = 4
    End Enum

    ''' <summary>
    ''' Numbered row by row, so each group of three shares one vertical alignment and each position
    ''' within a group shares one horizontal alignment. For example, MiddleRight (6) maps to a
    ''' centred line and far alignment.
    ''' </summary>
    Public Enum enStringAlign As Integer
        ' 수직상단 수평 좌, 중앙, 우
        TopLeft = 1
        TopMid = 2
        TopRight = 3

        ' 수직중분 수평 좌, 중앙, 우
        MiddleLeft = 4
        MiddleMid = 5
        MiddleRight = 6

        ' 수직하단 수평 좌, 중앙, 우
        BottomLeft = 7
        BottomMid = 8
        BottomRight = 9
    End Enum

    ''' <summary>
    ''' Created in InintPrint at 20, 9 (bold), 9 and 7 points; they stay null if the object is used
    ''' before construction finishes.
    ''' </summary>
    Private fnt_Title As Font
    Private fnt_Header As Font
    Private fnt_Contents As Font
    Private fnt_ContentsSmall As Font

    ''' <summary>
    ''' Widths are 0.4 and 0.1, which are millimetres once PageUnit is Millimeter; pen_Header is
    ''' used for the bold table outline.
    ''' </summary>
    Private pen_Header As Pen
    Private pen_Line As Pen
    Private pen_Dot As Pen

    ''' <summary>
    ''' strCenter, strFar and strNear are all centred vertically and differ only in horizontal
    ''' alignment; strCenter is the format most of the drawing methods use.
    ''' </summary>
    Private strCenter As New StringFormat
    Private strFar As New StringFormat
    Private strNear As New StringFormat
    Private strAlign As New StringFormat

    ''' <summary>
    ''' Only InintPrint reads this field; every drawing method takes its own ev argument, which
    ''' shadows it.
    ''' </summary>
    Private ev As PrintPageEventArgs
    Public Const A4_SIDE_LONG As Int32 = 257  ' A4용지의 가로 길이
    Public Const A4_SIDE_SHORT As Int32 = 190  ' A4용지의 세로 길이
    ''' <summary>
    ''' Six slots; fnPrintLevelGraph reads indices 0 to 3 as the bar images and nothing in this
    ''' class assigns them.
    ''' </summary>
    Private GraphImage(5) As Image


#Region "초기화 , 설정,  서식 하기"
    ''' <summary>
    ''' PageUnit is set on the Graphics of the constructor's event args. Coordinates passed to the
    ''' drawing methods are treated as millimetres only when their ev is that same page's Graphics.
    ''' Pen widths are in the same unit.
    ''' </summary>
    Private Sub InintPrint()
        Try
            With ev
                .Graphics.PageUnit = GraphicsUnit.Millimeter

                fnt_Title = New Font("굴림", 20I, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Header = New Font("굴림", 9I, FontStyle.Bold, GraphicsUnit.Point)
                fnt_Contents = New Font("굴림", 9I, FontStyle.Regular, GraphicsUnit.Point)
                fnt_ContentsSmall = New Font("굴림", 7I, FontStyle.Regular, GraphicsUnit.Point)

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
            End With
        Catch ex As Exception
            ' Each method wraps failures the same way: a new exception with a
            ' "DF_PRINT:<method>:0" prefix plus the inner message, keeping the original as
            ' InnerException.
            Throw New Exception("DF_PRINT:InintPrint:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Private so that the fonts and pens can only be created through the constructor that receives
    ''' a page.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Stores the page's event args first because InintPrint reads them through the ev field.
    ''' </summary>
    Public Sub New(ByVal inEv As PrintPageEventArgs)
        ev = inEv
        InintPrint()

    End Sub

#End Region

#Region "프린트 , 테이블"


    ''' <summary>
    ''' Renders a VistaList as a grid: a header row from the column captions, then one row per item.
    ''' Each row is sngRowHigh tall, and the column widths are scaled so the whole grid spans
    ''' sngWidth. Lines are drawn first and text afterwards. Column 0 uses strFirstColumnAgin for
    ''' its alignment and the other columns follow their own TextAlign. sngFontSizePlus is added to
    ''' every computed font size.
    ''' </summary>
    Public Sub fnPrintTable(ByVal ev As PrintPageEventArgs, _
                    ByVal lvList As VistaList, _
                    ByVal sngStartX As Single, ByVal sngStartY As Single, _
                    ByVal sngWidth As Single, ByVal sngRowHigh As Single, _
                    ByVal strFirstColumnAgin As StringAlignment, _
                    Optional ByVal sngFontSizePlus As Single = 0, _
                    Optional ByVal isBlodOutLineTF As Boolean = True)
        ' With no items nothing is drawn, not even the header row.
        If lvList.Items.Count = 0 Then Exit Sub
        Dim RowLen As Single
        Dim rowLen_Pix As Integer
        Dim haveWriteABC As Single
        Dim StringRectangle As RectangleF
        Dim R As Integer
        Dim C As Integer
        Dim scanner As Single
        Dim scannerC As Single
        Dim scannerR As Single
        Dim strCellText As String
        Dim width_Fix As Single
        Dim StringTextFormat As StringFormat
        Dim lvItem As ListViewItem
        Dim cellText As String
        Dim cellWidth As Single
        Dim brush As SolidBrush

        ' Total height includes the header row. For example, 3 items at 6 mm give 6 × 4 = 24 mm,
        ' which is also the height of the outer rectangle and of every vertical divider.
        RowLen = sngRowHigh * (lvList.Items.Count + 1)
        rowLen_Pix = 0
        haveWriteABC = sngStartY
        cellWidth = 0
        scanner = 0
        scannerC = 0
        scannerR = 0
        strCellText = ""
        width_Fix = 1
        rowLen_Pix = 0
        cellText = ""

        StringTextFormat = New StringFormat

        ' Sums the on-screen column widths in pixels; a zero total would make width_Fix infinite.
        For C = 0 To lvList.Columns.Count - 1
            rowLen_Pix += lvList.Columns(C).Width
        Next
        ' Converts pixels to page units. For example, columns of 100, 200 and 100 px (400 in
        ' total) with sngWidth 180 give 0.45, so the printed widths are 45, 90 and 45.
        width_Fix = sngWidth / rowLen_Pix

        Try

            '======================================================
            'Line
            '======================================================
            haveWriteABC = sngStartY
            cellWidth = 0
            scannerC = 0
            For C = 0 To lvList.Columns.Count - 1
                cellWidth = lvList.Columns(C).Width * width_Fix
                cellText = lvList.Columns(C).Text
                ' Zero-width (hidden) columns get no caption and no divider, and since they add 0
                ' to scannerC they take no space.
                If cellWidth > 0 Then
                    StringRectangle = New RectangleF(sngStartX + scannerC, sngStartY, cellWidth, sngRowHigh)
                    ' Picks the header font size from width per byte of the caption in the system
                    ' default encoding. A 4-byte caption in a 45-wide cell passes 45 > 6.8, so it
                    ' gets 8 pt when rows are at least 5 tall. A cell wider than 1.2 per byte gets
                    ' 7 pt, and anything narrower gets 6 pt.
                    If cellWidth > System.Text.Encoding.Default.GetByteCount(cellText) * 1.7 And sngRowHigh >= 5 Then
                        Using headFont As New Font("굴림", 8 + sngFontSizePlus, FontStyle.Bold, GraphicsUnit.Point)
                            ev.Graphics.DrawString(cellText, headFont, Brushes.Black, StringRectangle, strCenter)
                        End Using

                    ElseIf cellWidth > System.Text.Encoding.Default.GetByteCount(cellText) * 1.2 Then
                        Using headFont As New Font("굴림", 7 + sngFontSizePlus, FontStyle.Bold, GraphicsUnit.Point)
                            ev.Graphics.DrawString(cellText, headFont, Brushes.Black, StringRectangle, strCenter)
                        End Using
                    Else
                        Using headFont As New Font("굴림", 6 + sngFontSizePlus, FontStyle.Bold, GraphicsUnit.Point)
                            ev.Graphics.DrawString(cellText, headFont, Brushes.Black, StringRectangle, strCenter)
                        End Using

                    End If
                    'tabel Las Width line 
                    ev.Graphics.DrawLine(pen_Line, _
                                        sngStartX + scannerC + cellWidth, _
                                        sngStartY, _
                                        sngStartX + scannerC + cellWidth, _
                                        sngStartY + RowLen)
                End If
                ' Running left edge of the next column, relative to sngStartX.
                scannerC += cellWidth
            Next C

            ' From here haveWriteABC is an offset from sngStartY rather than an absolute Y.
            haveWriteABC = 0
            ' Drawn 0.5 above the first row boundary, which the loop below also draws. This gives
            ' the header a double rule.
            ev.Graphics.DrawLine(pen_Line, _
                                            CSng(sngStartX), _
                                            CSng(sngStartY + sngRowHigh - 0.5), _
                                            CSng(sngStartX + sngWidth), _
                                            CSng(sngStartY + sngRowHigh - 0.5))

            ' One horizontal rule at the bottom of each item row. With 3 items at 6 mm the rules
            ' fall at +6, +12 and +18, and the outline closes the bottom at +24.
            For R = 0 To lvList.Items.Count - 1
                haveWriteABC += sngRowHigh
                ev.Graphics.DrawLine(pen_Line, _
                                                sngStartX, _
                                                sngStartY + haveWriteABC, _
                                                sngStartX + sngWidth, _
                                                sngStartY + haveWriteABC)
            Next
            ' A bold outline uses pen_Header (0.4) and the plain outline uses pen_Line (0.1).
            If isBlodOutLineTF Then
                ev.Graphics.DrawRectangle(pen_Header, sngStartX, sngStartY, sngWidth, RowLen)
            Else
                ev.Graphics.DrawRectangle(pen_Line, sngStartX, sngStartY, sngWidth, RowLen)
            End If

            '======================================================
            'Text
            '======================================================
            brush = New SolidBrush(Color.Black)
            ' One format object is reused for every cell; only its horizontal alignment changes
            ' per column, and it is disposed in Finally.
            StringTextFormat.LineAlignment = StringAlignment.Center
            For Each lvItem In lvList.Items
                cellWidth = 0
                scannerC = 0
                For C = 0 To lvList.Columns.Count - 1
                    cellWidth = lvList.Columns(C).Width * width_Fix
                    ' Requires every item to have a SubItem for each column; the text colour
                    ' follows that SubItem's ForeColor.
                    cellText = lvItem.SubItems(C).Text
                    'ForeColor
                    brush.Color = lvItem.SubItems(C).ForeColor
                    'Alignment
                    If C = 0 Then
                        StringTextFormat.Alignment = strFirstColumnAgin
                    Else
                        ' Maps the list column's alignment to string alignment; any value other
                        ' than the three listed is centred.
                        Select Case lvList.Columns(C).TextAlign
                            Case HorizontalAlignment.Center
                                StringTextFormat.Alignment = StringAlignment.Center
                            Case HorizontalAlignment.Left
                                StringTextFormat.Alignment = StringAlignment.Near
                            Case HorizontalAlignment.Right
                                StringTextFormat.Alignment = StringAlignment.Far
                            Case Else
                                StringTextFormat.Alignment = StringAlignment.Center
                        End Select
                    End If

                    If cellWidth > 0 Then
                        ' Index + 1 skips the header row, so the item at index 0 sits directly
                        ' under the captions.
                        StringRectangle = _
                            New RectangleF(sngStartX + scannerC, sngStartY + ((lvItem.Index + 1) * sngRowHigh), cellWidth, sngRowHigh)

                        ' Same width-per-byte test as the header, but body cells use a regular
                        ' font at 8, 6 or 5 points, not 8, 7 or 6.
                        If cellWidth > System.Text.Encoding.Default.GetByteCount(cellText) * 1.7 And sngRowHigh >= 5 Then
                            Using cellFont As New Font("돋움체", 8 + sngFontSizePlus, FontStyle.Regular, GraphicsUnit.Point)
                                ev.Graphics.DrawString(cellText, cellFont, brush, StringRectangle, StringTextFormat)
                            End Using

                        ElseIf cellWidth > System.Text.Encoding.Default.GetByteCount(cellText) * 1.2 Then
                            Using cellFont As New Font("돋움체", 6 + sngFontSizePlus, FontStyle.Regular, GraphicsUnit.Point)
                                ev.Graphics.DrawString(cellText, cellFont, brush, StringRectangle, StringTextFormat)
                            End Using
                        Else
                            Using cellFont As New Font("돋움체", 5 + sngFontSizePlus, FontStyle.Regular, GraphicsUnit.Point)
                                ev.Graphics.DrawString(cellText, cellFont, brush, StringRectangle, StringTextFormat)
                            End Using

                        End If

                        ' Advanced only for visible columns; hidden ones contribute zero width
                        ' either way.
                        scannerC += cellWidth
                    End If
                Next C
            Next

        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintTable:0" & ex.Message & vbCrLf, ex)
        Finally
            ' The brush is checked for Nothing because an exception can occur before it is
            ' created.
            If brush IsNot Nothing Then brush.Dispose()
            StringTextFormat.Dispose()
        End Try

    End Sub

#End Region

#Region "프린트 , 문자열"

    ''' <summary>
    ''' Draws text anchored at a point, so the alignment places the text relative to (sngPoxX,
    ''' sngPoxY). For example, BottomRight puts the point at the text's lower-right corner, and
    ''' TopLeft puts it at the upper-left corner.
    ''' </summary>
    Public Sub fnPrintString(ByVal ev As PrintPageEventArgs, _
                    ByVal strText As String, _
                    ByVal enFont As enStringFont, _
                    ByVal clTextColor As Brush, _
                    ByVal sngPoxX As Single, _
                    ByVal sngPoxY As Single, _
                    ByVal enAlign As enStringAlign)
        Dim strFormat As StringFormat
        Dim fntPrint As Font
        strFormat = New StringFormat
        Try
            ' Maps the enum to the shared fonts; these are not disposed here because the instance
            ' owns them.
            Select Case enFont
                Case enStringFont.Contents
                    fntPrint = fnt_Contents
                Case enStringFont.Header
                    fntPrint = fnt_Header
                Case enStringFont.Title
                    fntPrint = fnt_Title
                Case enStringFont.ContentsSmall
                    fntPrint = fnt_ContentsSmall
                Case Else
                    fntPrint = fnt_Contents
            End Select

            ' The first Select picks vertical placement from the row group (Top/Middle/Bottom);
            ' the second picks horizontal placement from the position within the group.
            Select Case enAlign
                Case enStringAlign.BottomLeft, enStringAlign.BottomMid, enStringAlign.BottomRight
                    strFormat.LineAlignment = StringAlignment.Far
                Case enStringAlign.MiddleLeft, enStringAlign.MiddleMid, enStringAlign.MiddleRight
                    strFormat.LineAlignment = StringAlignment.Center
                Case enStringAlign.TopLeft, enStringAlign.TopMid, enStringAlign.TopRight
                    strFormat.LineAlignment = StringAlignment.Near
                Case Else
                    strFormat.LineAlignment = StringAlignment.Center
            End Select

            ' There is no Case Else here, so an out-of-range enAlign leaves the horizontal
            ' alignment at StringFormat's default (Near).
            Select Case enAlign
                Case enStringAlign.TopLeft, enStringAlign.MiddleLeft, enStringAlign.BottomLeft
                    strFormat.Alignment = StringAlignment.Near
                Case enStringAlign.TopMid, enStringAlign.MiddleMid, enStringAlign.BottomMid
                    strFormat.Alignment = StringAlignment.Center
                Case enStringAlign.TopRight, enStringAlign.MiddleRight, enStringAlign.BottomRight
                    strFormat.Alignment = StringAlignment.Far
            End Select


            ev.Graphics.DrawString(strText, fntPrint, clTextColor, sngPoxX, sngPoxY, strFormat)

        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintString:0" + ex.Message & vbCrLf, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Draws a thin box and fits the text inside the same area, aligned by enAlign. The fonts and
    ''' alignment mapping match fnPrintString.
    ''' </summary>
    Public Sub fnPrintStringWithOutLine( _
                    ByVal ev As PrintPageEventArgs, _
                    ByVal strText As String, _
                    ByVal enFont As enStringFont, _
                    ByVal clTextColor As Brush, _
                    ByVal sngPoxX As Single, _
                    ByVal sngPoxY As Single, _
                    ByVal sngWidth As Single, _
                    ByVal sngHeight As Single, _
                    ByVal enAlign As enStringAlign)

        Dim strFormat As StringFormat
        Dim fntPrint As Font
        strFormat = New StringFormat
        Try
            Select Case enFont
                Case enStringFont.Contents
                    fntPrint = fnt_Contents
                Case enStringFont.Header
                    fntPrint = fnt_Header
                Case enStringFont.Title
                    fntPrint = fnt_Title
                Case enStringFont.ContentsSmall
                    fntPrint = fnt_ContentsSmall
                Case Else
                    fntPrint = fnt_Contents
            End Select
            Select Case enAlign
                Case enStringAlign.BottomLeft, enStringAlign.BottomMid, enStringAlign.BottomRight
                    strFormat.LineAlignment = StringAlignment.Far
                Case enStringAlign.MiddleLeft, enStringAlign.MiddleMid, enStringAlign.MiddleRight
                    strFormat.LineAlignment = StringAlignment.Center
                Case enStringAlign.TopLeft, enStringAlign.TopMid, enStringAlign.TopRight
                    strFormat.LineAlignment = StringAlignment.Near
                Case Else
                    strFormat.LineAlignment = StringAlignment.Center
            End Select

            Select Case enAlign
                Case enStringAlign.TopLeft, enStringAlign.MiddleLeft, enStringAlign.BottomLeft
                    strFormat.Alignment = StringAlignment.Near
                Case enStringAlign.TopMid, enStringAlign.MiddleMid, enStringAlign.BottomMid
                    strFormat.Alignment = StringAlignment.Center
                Case enStringAlign.TopRight, enStringAlign.MiddleRight, enStringAlign.BottomRight
                    strFormat.Alignment = StringAlignment.Far
            End Select

            ' The outline starts 0.2 above sngPoxY and is 0.1 taller than sngHeight, so its bottom
            ' edge ends 0.1 above the text area's bottom.
            ev.Graphics.DrawRectangle(pen_Line, sngPoxX, CSng(sngPoxY - 0.2), sngWidth, CSng(sngHeight + 0.1))
            ' The text area is an integer Rectangle, so each value is rounded by CInt. For
            ' example, X 10.6 becomes 11, which can shift the text against the outline drawn with
            ' Single values.
            ev.Graphics.DrawString(strText, fntPrint, clTextColor, New Rectangle(CInt(sngPoxX), CInt(sngPoxY), CInt(sngWidth), CInt(sngHeight)), strFormat)

        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintStringWithOutLine:0" + ex.Message & vbCrLf, ex)
        End Try
    End Sub
#End Region

#Region "===프린트 , 차트 실행===="

    ''' <summary>
    ''' Draws a framed bar chart of four bars. Its data comes from rows 1 to 4 of dtTable (row 0 is
    ''' skipped): column 0 is the label and column 1 is the level. The bars rise from a baseline 10
    ''' above the frame bottom.
    ''' </summary>
    Private Sub fnPrintLevelGraph(ByVal ev As PrintPageEventArgs, _
                                  ByVal dtTable As DataTable, _
                                  ByVal intStartX As Single, ByVal intStartY As Single, _
                                  ByVal sngWidth As Single, ByVal sngHigh As Single)
        Dim StartY As Single
        Dim GraphWidth As Single
        Dim ItemWidth As Single
        Dim Level As Integer
        Dim Rate As Single
        Dim strLevel As String
        Dim I As Integer
        ' Baseline Y; bars grow upward from here and labels sit 5 below it.
        StartY = intStartY + sngHigh - 10
        GraphWidth = 15
        ItemWidth = 6

        Try
            ev.Graphics.DrawRectangle(pen_Line, intStartX, intStartY, sngWidth, sngHigh)
            ev.Graphics.DrawLine(pen_Line, intStartX + 10, StartY, intStartX + sngWidth - 10, StartY)
            Rate = 0
            Level = 0
            strLevel = ""
            For I = 0 To 3
                strLevel = dtTable.Rows(I + 1).Item(0).ToString
                Level = CInt(CDbl(dtTable.Rows(I + 1).Item(1).ToString) - 1)
                ev.Graphics.DrawImage(GraphImage(I), intStartX + 15 + (GraphWidth * I), StartY - (Level * ItemWidth), 3, Level * ItemWidth)
                ev.Graphics.DrawString(strLevel, fnt_Contents, Brushes.Black, intStartX + 15 + (GraphWidth * I) + 1, StartY + 5, strCenter)
            Next
        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintLevelGraph:0" + ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a dotted cut line of length sngLong with a 12-unit gap in the middle, where the label
    ''' string is printed. isUpDown chooses a vertical line; otherwise the line runs horizontally.
    ''' </summary>
    Public Sub fnPrintCutLine(ByVal ev As PrintPageEventArgs, _
                                ByVal sngStartX As Single, ByVal sngStartY As Single, _
                                ByVal sngLong As Single, ByVal isUpDown As Boolean)
        Try
            If isUpDown Then
                'UpDown
                ev.Graphics.DrawLine(pen_Dot, sngStartX, sngStartY, sngStartX, sngStartY + ((sngLong / 2) - 6))
                ev.Graphics.DrawLine(pen_Dot, sngStartX, sngStartY + ((sngLong / 2) + 6), sngStartX, sngStartY + sngLong)
                ' Vertical case: the label box is 4 wide and 12 tall, centred on the line's X.
                ev.Graphics.DrawString("절취선", _
                                        fnt_Contents, _
                                        Brushes.Black, _
                                        New Rectangle(CInt(sngStartX - 2), CInt(sngStartY + ((sngLong / 2) - 6)), 4, 12), _
                                        strCenter)
            Else
                'LeftRight
                ev.Graphics.DrawLine(pen_Dot, sngStartX, sngStartY, sngStartX + ((sngLong / 2) - 6), sngStartY)
                ev.Graphics.DrawLine(pen_Dot, sngStartX + ((sngLong / 2) + 6), sngStartY, sngStartX + sngLong, sngStartY)
                ' Horizontal case: the label sits in a 12×4 box starting 1.5 above the line. No
                ' StringFormat is passed, so the text is top-left aligned in that box.
                ev.Graphics.DrawString("절취선", _
                                        fnt_Contents, _
                                        Brushes.Black, _
                                        New Rectangle(CInt(sngStartX + ((sngLong / 2) - 6)), CInt(sngStartY - 1.5), 12, 4))
            End If
        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintCutLine:0" + ex.Message & vbCrLf, ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Draws a row of boxes that ends at sngStartX and extends leftward, one box per header string.
    ''' Each box has a 6-tall caption cell and a 15-tall blank cell beneath it. The order of the
    ''' strings is kept left to right.
    ''' </summary>
    Public Sub fnPrintAgreeTable(ByVal ev As PrintPageEventArgs, _
                            ByVal sngStartX As Single, _
                            ByVal sngStartY As Single, _
                            ByVal ParamArray strHeader As String())
        Dim LastLen As Integer
        Dim I As Integer
        Dim Rec As RectangleF
        Dim Long_CM5 As Single
        Dim Text As String

        Try
            Long_CM5 = 15
            LastLen = strHeader.Length
            I = 0
            For Each Text In strHeader
                Rec = _
                    New RectangleF(sngStartX - _
                        ((LastLen - I) * Long_CM5), _
                        sngStartY, Long_CM5, 6)
                ' A new font and pen are created and disposed for each box rather than reusing the
                ' instance fonts.
                Using boxFont As New Font("돋움체", 8, FontStyle.Regular, GraphicsUnit.Point), boxPen As New Pen(Color.Black, 0.1)
                    ev.Graphics.DrawString(Text, boxFont, Brushes.Black, Rec, strCenter)
                    ev.Graphics.DrawRectangle(boxPen, Rec.X, Rec.Y, Rec.Width, Rec.Height)
                    ev.Graphics.DrawRectangle(boxPen, Rec.X, Rec.Y + 6, Rec.Width, Long_CM5)
                End Using
                I += 1
            Next
        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintAgreeTable:0" + ex.Message & vbCrLf, ex)
        End Try

    End Sub

  
    ''' <summary>
    ''' The getters return the instance's own objects rather than copies, so callers should not
    ''' dispose them.
    ''' </summary>
    Public Function fnGetPan_Hearder() As Pen
        Return pen_Header
    End Function

    Public Function fnGetPan_Dot() As Pen
        Return pen_Dot
    End Function

    Public Function fnGetPan_Line() As Pen
        Return pen_Line
    End Function

    Public Function fnGetfnt_Title() As Font
        Return fnt_Title
    End Function

    Public Function fnGetfnt_Header() As Font
        Return fnt_Header
    End Function

    Public Function fnGetfnt_Contents() As Font
        Return fnt_Contents
    End Function

    ''' <summary>
    ''' Table layout driven by MyCode rows. Each row's fnText encodes its cells as runs of
    ''' characters separated by "|" (with a vertical rule) or "!" (without one); a run's length sets
    ''' its width. Item 0 scales the row height. For cell I, item 2+2I is the text and item 1+2I is
    ''' a ";"-separated style spec. Two passes run: background fills first, then rules and text.
    ''' Every drawing call is also appended to aryFile, tagged with intPageCurrent.
    ''' </summary>
    Public Shared Sub fnPrintTable( _
                              ByVal ev As PrintPageEventArgs, _
                              ByVal aryTable As ArrayList, _
                              ByVal sngStartX As Single, _
                              ByVal sngStartY As Single, _
                              ByVal sngWidth As Single, _
                              ByVal sngHeight As Single, _
                              ByVal pen_Line As Pen, _
                              Optional ByVal blnOutLineTF As Boolean = True, _
                              Optional ByVal blnOutLineBlodTF As Boolean = False, _
                              Optional ByVal blnHeightLineTF As Boolean = True, _
                              Optional ByVal snginitRowHeight As Single = 0, _
                              Optional ByVal intPageCurrent As Integer = 1, _
                              Optional ByRef aryFile As ArrayList = Nothing _
                              )

        ' An empty list draws nothing. aryFile is ByRef, so a caller passing Nothing gets a new
        ' list back.
        If aryTable.Count = 0 Then Exit Sub
        If aryFile Is Nothing Then aryFile = New ArrayList

        Dim WidthFix As Single = 0
        Dim HeightFix As Single = 0
        Dim ColWidth As Single = 0
        Dim RowHeight As Single = 0
        Dim CellCodeTextIndex As String = ""
        Dim HeightSum As String = CStr(0)

        Dim strFmt_CellLeftTop As New StringFormat
        Dim strFmt_CellMidTop As New StringFormat
        Dim strFmt_CellRightTop As New StringFormat
        Dim strFmt_Temp_CellLeftDefault As New StringFormat
        Dim strFmt_Temp_CellMid As New StringFormat
        Dim strFmt_Temp_CellRight As New StringFormat
        Dim strFmt_CellLeftBot As New StringFormat
        Dim strFmt_CellMidBot As New StringFormat
        Dim strFmt_CellRightBot As New StringFormat
        Dim strFmt_Temp_Cell As StringFormat

        Dim YTemp As Single = 0
        Dim XTemp As Single = 0
        Dim FontName As String = "굴림"
        Dim SingleColTextHeight As Single = 8
        Dim FontStyleValue As Integer = 0
        ' Opaque black in ARGB. This value, FontName and FontStyleValue are not reset between
        ' cells, so a cell whose spec omits them inherits the previous cell's setting.
        Dim FontColor As Color = Color.FromArgb(-16777216)
        Dim CellCodeText As String = ""
        Dim CellTop_Bot As String = ""
        Dim SingleColTextHeightFix As Single = 1
        ' Fill colour also persists across cells and rows: a cell with no valid fill field reuses
        ' whatever colour the brush last had.
        Dim brush As New SolidBrush(Color.White)
        Dim SingleRec As RectangleF
        Dim SingleColText As String

        ' Nine formats cover the 3×3 grid of top, centre and bottom by left, centre and right;
        ' strFmt_Temp_Cell points at the one chosen for the current cell.
        strFmt_CellLeftTop.LineAlignment = StringAlignment.Near
        strFmt_CellMidTop.LineAlignment = StringAlignment.Near
        strFmt_CellRightTop.LineAlignment = StringAlignment.Near
        strFmt_CellLeftTop.Alignment = StringAlignment.Near
        strFmt_CellMidTop.Alignment = StringAlignment.Center
        strFmt_CellRightTop.Alignment = StringAlignment.Far

        strFmt_Temp_CellLeftDefault.LineAlignment = StringAlignment.Center
        strFmt_Temp_CellMid.LineAlignment = StringAlignment.Center
        strFmt_Temp_CellRight.LineAlignment = StringAlignment.Center

        strFmt_Temp_CellLeftDefault.Alignment = StringAlignment.Near
        strFmt_Temp_CellMid.Alignment = StringAlignment.Center
        strFmt_Temp_CellRight.Alignment = StringAlignment.Far

        strFmt_CellLeftBot.LineAlignment = StringAlignment.Far
        strFmt_CellMidBot.LineAlignment = StringAlignment.Far
        strFmt_CellRightBot.LineAlignment = StringAlignment.Far

        strFmt_CellLeftBot.Alignment = StringAlignment.Near
        strFmt_CellMidBot.Alignment = StringAlignment.Center
        strFmt_CellRightBot.Alignment = StringAlignment.Far
        'WidthFix
        WidthFix = sngWidth / MyCode.fnCtype(aryTable(0)).fnText.Replace("|", "").Length

        'Count HeightFix
        For Each m_MyCode As MyCode In aryTable
            HeightSum += m_MyCode(0)
        Next
        'HeightFix
        HeightFix = sngHeight / CDbl(HeightSum)

        Try
            YTemp = sngStartY
            XTemp = sngStartX
            For Each m_MyCode As MyCode In aryTable
                ' Pass 1: background fills only. It walks cells exactly as the text pass does so
                ' both passes agree on positions.
                For I As Integer = 0 To m_MyCode.fnText.Replace("!", "|").Split("|"c).Length - 1
                    CellCodeText = m_MyCode.fnText.Replace("!", "|")
                    ' Like the text pass, this pass splits on both "|" and "!".
                    ColWidth = CellCodeText.Split("|"c)(I).Length * WidthFix
                    ' A segment that yields a number through DF.fnGetNumber (with "-" removed)
                    ' multiplies that cell's height. This lets a cell extend down over following
                    ' rows while the row itself advances only by its base height.
                    If IsNumeric(DF.fnGetNumber(CellCodeText.Split("|"c)(I).Replace("-", ""), True)) Then
                        SingleColTextHeightFix = CSng(DF.fnGetNumber(CellCodeText.Split("|"c)(I).Replace("-", ""), True))
                    Else
                        SingleColTextHeightFix = 1
                    End If

                    If snginitRowHeight = 0 Then
                        ' When snginitRowHeight is non-zero it replaces HeightFix as the per-unit
                        ' row height.
                        RowHeight = CSng(m_MyCode(0) * HeightFix)
                    Else
                        RowHeight = CSng(m_MyCode(0) * snginitRowHeight)
                    End If
                    RowHeight = RowHeight * SingleColTextHeightFix

                    If ColWidth > 0 Then
                        SingleRec = New RectangleF(XTemp - 0.2, YTemp, ColWidth, RowHeight - 0.4)
                        '색갈 채우기
                        If m_MyCode.fnCodeExists(CStr(2 + I * 2)) Then
                            If m_MyCode(1 + I * 2).ToString.Split(";"c).Length > 5 Then
                                If IsNumeric(m_MyCode(1 + I * 2).ToString.Split(";"c)(5)) Then
                                    brush.Color = Color.FromArgb(CInt(m_MyCode(1 + I * 2).ToString.Split(";"c)(5)))
                                End If

                            End If
                        End If

                        ' Cells whose brush colour equals Color.FromArgb(-1) are not filled;
                        ' everything else is filled and logged with a copy of the brush.
                        If brush.Color <> Color.FromArgb(-1) Then
                            ev.Graphics.FillRectangle(brush, SingleRec)

                            aryFile.Add(New MyCode("FillRectangle", intPageCurrent, New SolidBrush(brush.Color), SingleRec))
                        End If
                    End If
                    XTemp = XTemp + ColWidth
                Next I
                ' RowHeight / SingleColTextHeightFix gives the row's base height back, using the
                ' last cell's values. A multiplied cell therefore does not push the next row down.
                YTemp = YTemp + (RowHeight / SingleColTextHeightFix)
                XTemp = sngStartX
            Next m_MyCode

            ' Pass 2: bottom rules, vertical dividers and text, restarting from the table origin.
            YTemp = sngStartY
            XTemp = sngStartX
            For Each m_MyCode As MyCode In aryTable
                CellCodeText = m_MyCode.fnText.Replace("!", "|")
                ' CellTop_Bot keeps the original separators so the pass can tell whether the
                ' character after each segment was "|" or "!".
                CellTop_Bot = m_MyCode.fnText
                For I As Integer = 0 To CellCodeText.Split("|"c).Length - 1
                    '[Base Setting]-------------------------------------------------------
                    SingleColTextHeight = 8
                    strFmt_Temp_Cell = strFmt_Temp_CellMid
                    ColWidth = CellCodeText.Split("|"c)(I).Length * WidthFix
                    If IsNumeric(DF.fnGetNumber(CellCodeText.Split("|"c)(I).Replace("-", ""), True)) Then
                        SingleColTextHeightFix = CSng(DF.fnGetNumber(CellCodeText.Split("|"c)(I).Replace("-", ""), True))
                    Else
                        SingleColTextHeightFix = 1
                    End If

                    If snginitRowHeight = 0 Then
                        RowHeight = CSng(m_MyCode(0) * HeightFix)
                    Else
                        RowHeight = CSng(m_MyCode(0) * snginitRowHeight)
                    End If
                    RowHeight = RowHeight * SingleColTextHeightFix

                    '-----------------------------------------------------------------------
                    If ColWidth > 0 Then
                        ' A segment that starts with "-" gets a single rule along its bottom edge;
                        ' one that starts with "=" gets two rules 0.2 apart, centred on that edge.
                        If CellCodeText.Split("|"c)(I).Substring(0, 1) = "-" Then
                            ev.Graphics.DrawLine(pen_Line, _
                                                    XTemp, _
                                                    YTemp + RowHeight, _
                                                    XTemp + ColWidth, _
                                                    YTemp + RowHeight)
                            aryFile.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, XTemp, YTemp + RowHeight, XTemp + ColWidth, YTemp + RowHeight))
                        ElseIf CellCodeText.Split("|"c)(I).Substring(0, 1) = "=" Then
                            ev.Graphics.DrawLine(pen_Line, _
                                                    XTemp, _
                                                    YTemp + RowHeight + 0.1F, _
                                                    XTemp + ColWidth, _
                                                    YTemp + RowHeight + 0.1F)
                            aryFile.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, XTemp, YTemp + RowHeight + 0.1F, XTemp + ColWidth, YTemp + RowHeight + 0.1F))
                            ev.Graphics.DrawLine(pen_Line, _
                                                    XTemp, _
                                                    YTemp + RowHeight - 0.1F, _
                                                    XTemp + ColWidth, _
                                                    YTemp + RowHeight - 0.1F)
                            aryFile.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, XTemp, YTemp + RowHeight - 0.1F, XTemp + ColWidth, YTemp + RowHeight - 0.1F))
                        End If
                        If blnHeightLineTF Then
                            ' The last segment never gets a divider, because its right edge is
                            ' covered by the outline.
                            If I < CellCodeText.Split("|"c).Length - 1 Then
                                ' Removes the current segment from CellTop_Bot so its first
                                ' character is the separator. For "AAA!BB|C", no rule is drawn
                                ' after AAA ("!"), a rule is drawn after BB ("|"), and the
                                ' separator is then dropped.
                                CellTop_Bot = CellTop_Bot.Substring(CellCodeText.Split("|"c)(I).Length, _
                                                                    CellTop_Bot.Length - CellCodeText.Split("|"c)(I).Length)
                                If CellTop_Bot.Substring(0, 1) = "|" Then
                                    ev.Graphics.DrawLine(pen_Line, XTemp + ColWidth, YTemp, _
                                                            XTemp + ColWidth, YTemp + RowHeight)
                                    aryFile.Add(New MyCode("DrawLine", intPageCurrent, pen_Line, XTemp + ColWidth, YTemp, XTemp + ColWidth, YTemp + RowHeight))
                                End If
                                CellTop_Bot = CellTop_Bot.Substring(1, CellTop_Bot.Length - 1)

                            End If
                        End If

                        ' The text area is shifted down 0.5 from the row top and uses the full
                        ' (possibly multiplied) cell height.
                        SingleRec = New RectangleF(XTemp, YTemp + 0.5, _
                                                    ColWidth, RowHeight)
                        If m_MyCode.fnCodeExists(CStr(2 + I * 2)) Then
                            CellCodeTextIndex = CStr(m_MyCode(2 + I * 2))
                            ' Cells with empty text get no style processing and no DrawString.
                            If CellCodeTextIndex.Length > 0 Then
                                SingleColText = m_MyCode(1 + I * 2).ToString
                                If SingleColText.Split(";"c).Length > 0 Then
                                    ' Field 0 picks the vertical position: M or C is middle; T, L,
                                    ' U or N is top; B, R, D or F is bottom. Field 1 picks the
                                    ' horizontal position: C is centre; L or N is left; R or F is
                                    ' right. Codes outside these leave the centred default.
                                    Select Case SingleColText.Split(";"c)(0)
                                        Case "M", "C"
                                            If SingleColText.Split(";"c).Length > 1 Then
                                                Select Case SingleColText.Split(";"c)(1)
                                                    Case "C"
                                                        strFmt_Temp_Cell = strFmt_Temp_CellMid
                                                    Case "L", "N"
                                                        strFmt_Temp_Cell = strFmt_Temp_CellLeftDefault
                                                    Case "R", "F"
                                                        strFmt_Temp_Cell = strFmt_Temp_CellRight
                                                End Select
                                            End If
                                        Case "T", "L", "U", "N"
                                            If SingleColText.Split(";"c).Length > 1 Then
                                                Select Case SingleColText.Split(";"c)(1)
                                                    Case "C"
                                                        strFmt_Temp_Cell = strFmt_CellMidTop
                                                    Case "L", "N"
                                                        strFmt_Temp_Cell = strFmt_CellLeftTop
                                                    Case "R", "F"
                                                        strFmt_Temp_Cell = strFmt_CellRightTop
                                                End Select
                                            End If
                                        Case "B", "R", "D", "F"
                                            If SingleColText.Split(";"c).Length > 1 Then
                                                Select Case SingleColText.Split(";"c)(1)
                                                    Case "C"
                                                        strFmt_Temp_Cell = strFmt_CellMidBot
                                                    Case "L", "N"
                                                        strFmt_Temp_Cell = strFmt_CellLeftBot
                                                    Case "R", "F"
                                                        strFmt_Temp_Cell = strFmt_CellRightBot
                                                End Select
                                            End If
                                    End Select
                                End If
                                ' Field 2 is the font name, field 3 the point size, field 4 the
                                ' FontStyle bits as an integer, and field 6 the text colour as
                                ' signed ARGB. Non-numeric sizes, styles and colours are ignored.
                                If SingleColText.Split(";"c).Length > 2 Then
                                    FontName = SingleColText.Split(";"c)(2)
                                End If
                                If SingleColText.Split(";"c).Length > 3 Then
                                    If IsNumeric(SingleColText.Split(";"c)(3)) Then
                                        SingleColTextHeight = CSng(SingleColText.Split(";"c)(3))
                                    End If
                                End If

                                If SingleColText.Split(";"c).Length > 4 Then
                                    If IsNumeric(SingleColText.Split(";"c)(4)) Then
                                        FontStyleValue = CInt(SingleColText.Split(";"c)(4))
                                    End If
                                End If

                                If SingleColText.Split(";"c).Length > 6 Then
                                    If IsNumeric(SingleColText.Split(";"c)(6)) Then
                                        FontColor = Color.FromArgb(CInt(SingleColText.Split(";"c)(6)))
                                    End If
                                End If
                                SingleColText = Nothing

                                Using cellFont As New Font(FontName, SingleColTextHeight, CType(FontStyleValue, FontStyle), GraphicsUnit.Point), cellBrush As New SolidBrush(FontColor)
                                    ev.Graphics.DrawString(CellCodeTextIndex, cellFont, cellBrush, SingleRec, strFmt_Temp_Cell)
                                End Using

                                ' The log entry gets its own new font and brush, separate from the
                                ' ones just disposed after drawing.
                                aryFile.Add(New MyCode("DrawString", intPageCurrent, CellCodeTextIndex, _
                                                               New Font(FontName, SingleColTextHeight, CType(FontStyleValue, FontStyle), GraphicsUnit.Point), _
                                                                New SolidBrush(FontColor), SingleRec, strFmt_Temp_Cell))

                            End If
                        End If
                    End If
                    XTemp = XTemp + ColWidth
                Next I
                ' Same advance as in pass 1, so the two passes stay row-aligned; after the loop
                ' YTemp is the table's bottom.
                YTemp = YTemp + (RowHeight / SingleColTextHeightFix)
                XTemp = sngStartX
            Next m_MyCode
            ' The outline height is the sum of base row heights, not sngHeight, so it wraps the
            ' rows actually drawn. A bold outline uses a pen twice the width of pen_Line.
            If blnOutLineTF Then
                If blnOutLineBlodTF Then
                    '윤곽 강선
                    ev.Graphics.DrawRectangle(New Pen(pen_Line.Color, pen_Line.Width * 2), sngStartX, sngStartY, sngWidth, YTemp - sngStartY)
                    aryFile.Add(New MyCode("DrawRectangle", intPageCurrent, New Pen(pen_Line.Color, pen_Line.Width * 2), sngStartX, sngStartY, sngWidth, YTemp - sngStartY))
                Else
                    '윤곽 
                    ev.Graphics.DrawRectangle(pen_Line, sngStartX, sngStartY, sngWidth, YTemp - sngStartY)
                    aryFile.Add(New MyCode("DrawRectangle", intPageCurrent, pen_Line, sngStartX, sngStartY, sngWidth, YTemp - sngStartY))
                End If
            End If
        Catch ex As Exception
            Throw New Exception("DF_PRINT:fnPrintTable:0" & ex.Message & vbCrLf, ex)
        End Try
    End Sub


End Class
