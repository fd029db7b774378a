' Prints an ArrayList of MyCode items as a grid of labels, one item per cell, either through a
' maximized print preview or straight to a printer. Both entry points first show frmLabelPrint and
' copy its label size, origin, gaps, grid counts and starting cell into fields, then attach
' pd_PrintPage to a new PrintDocument. pd_PrintPage fills cells across each row and then down,
' splitting every label's height among its text lines by the weights in fnText. intListIndex and
' intPageIndex carry progress from one page to the next, and after the last item both are reset so
' a later print run starts again from the list head and the chosen start cell.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Public Class DF_DM_Label
#Region "Define Property"
#Region "Print Data"
    ''' <summary>
    ''' Top-left of cell 0, in millimeters because pd_PrintPage switches the page unit to
    ''' Millimeter.
    ''' </summary>
    Private sngLabelStartX As Single

    Private sngLabelStartY As Single

    ''' <summary>
    ''' Width of one label, and the width of each text line's drawing rectangle.
    ''' </summary>
    Private sngLabelSizeWidth As Single

    Private sngLabelSizeHeight As Single

    Private sngLabelGapWidth As Single

    Private sngLabelGapHeight As Single

    ''' <summary>
    ''' Columns times rows gives the number of cells on one page.
    ''' </summary>
    Private intLabelCountColumn As Integer

    Private intLabelCountRow As Integer

    ''' <summary>
    ''' Cell index where the first page begins; cells are numbered from 0 at top-left, left to
    ''' right, then down.
    ''' </summary>
    Private intStartIndex As Integer = 1

    ''' <summary>
    ''' Every element must be a MyCode, or the cast in pd_PrintPage fails.
    ''' </summary>
    Private aryData As System.Collections.ArrayList

    ''' <summary>
    ''' Passed to DefaultPageSettings.Landscape, so False prints portrait.
    ''' </summary>
    Private bInWayWidth As Boolean

    Private strMeText As String

    ''' <summary>
    ''' Cell position on the current page, kept across PrintPage calls.
    ''' </summary>
    Private intPageIndex As Integer = 0

    ''' <summary>
    ''' Next item of aryData to print, kept across PrintPage calls.
    ''' </summary>
    Private intListIndex As Integer = 0

#End Region

#Region "Define Print Objct"

    Private pen_Header As Pen

    Private pen_Line As Pen

    Private pen_Dot As Pen

    Private strCenter As New StringFormat

    Private strFar As New StringFormat

    Private strNear As New StringFormat

    Private strAlign As New StringFormat

    Private strText As String = ""

#End Region


    Public Sub New(ByVal paryPrintData As System.Collections.ArrayList)
        Me.aryData = paryPrintData
        Me.strMeText = "DM출력"
        Me.bInWayWidth = False    ' Landscape = True   Local = False
        Me.InintPrint()
    End Sub

#End Region
#Region "Build Print"

    ''' <summary>
    ''' Horizontal alignment is near, far or center for the L, R and other codes, and each is
    ''' vertically centered in its line's rectangle.
    ''' </summary>
    Private Sub InintPrint()
        Try
            pen_Header = New Pen(Color.Black, 0.4F)
            pen_Header.DashStyle = DashStyle.Solid
            pen_Line = New Pen(Color.Black, 0.1F)
            pen_Line.DashStyle = DashStyle.Solid
            pen_Dot = New Pen(Color.Black, 0.1F)
            pen_Dot.DashStyle = DashStyle.Dot
            strCenter.Alignment = StringAlignment.Center
            strCenter.LineAlignment = StringAlignment.Center
            strFar.Alignment = StringAlignment.Far
            strFar.LineAlignment = StringAlignment.Center
            strNear.Alignment = StringAlignment.Near
            strNear.LineAlignment = StringAlignment.Center
        Catch ex As Exception
            Throw New Exception("DF_DM_Label:InintPrint:1" & ex.Message & vbCrLf, ex)
        End Try
    End Sub
#End Region
#Region "Sbroutines"

    ''' <summary>
    ''' Preview path: the preview dialog itself drives pd_PrintPage to render the pages.
    ''' </summary>
    Public Sub fnPrintDocument()
        Dim pd As New PrintDocument
        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage
        Dim pdg As New PrintDialog
        Try

            Using frmLabel_Print As New frmLabelPrint()
                If (frmLabel_Print.ShowDialog = DialogResult.OK) Then
                    ' Width loses 3 while the gap gains 3, so the column pitch is unchanged and
                    ' only the text area narrows: width 40 and gap 2 become 37 and 5, and the
                    ' pitch stays 42.
                    Me.sngLabelSizeWidth = frmLabel_Print.fnGetSizeWidth - 3.0F
                    Me.sngLabelSizeHeight = frmLabel_Print.fnGetSizeHeight
                    Me.sngLabelStartX = frmLabel_Print.fnGetLocationX
                    Me.sngLabelStartY = frmLabel_Print.fnGetLocationY
                    Me.sngLabelGapWidth = frmLabel_Print.fnGetGapWidth + 3.0F
                    Me.sngLabelGapHeight = frmLabel_Print.fnGetGapHeight
                    Me.intLabelCountColumn = CInt(frmLabel_Print.fnGetCountWidth)
                    Me.intLabelCountRow = CInt(frmLabel_Print.fnGetCountHeight)
                    Me.intStartIndex = frmLabel_Print.fnGetStrartIndex
                    Me.intPageIndex = Me.intStartIndex

                    Using pdv As New PrintPreviewDialog

                        pd.DocumentName = Me.strMeText.Trim
                        pd.DefaultPageSettings.Landscape = Me.bInWayWidth
                        pdv.Document = pd
                        Try
                            'Set the PrintPreviewDialog icon to the standard preview icon
                            'so that the PrintPreviewDialog icon is not blank.
                            pdv.Icon = New Icon(Application.StartupPath & "\" & "icon.ico")
                        Catch ex As Exception
                        End Try
                        pdv.WindowState = FormWindowState.Maximized
                        If (pdv.ShowDialog = DialogResult.OK) Then
                        End If
                    End Using
                End If
            End Using
        Catch ex As Exception
            Throw New Exception("DF_DM_Label:fnPrintDocument:1" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Prints to the default printer without asking for printer settings.
    ''' </summary>
    Public Sub fnPriceDocumnetDirect()
        Call fnPriceDocumnetDirect(False)
    End Sub


    ''' <summary>
    ''' Same settings flow as the preview path, but without the 3 mm width adjustment; a true
    ''' argument shows a PrintDialog and prints only on OK.
    ''' </summary>
    Public Sub fnPriceDocumnetDirect(ByVal isPrintSettingTF As Boolean)

        Dim pd As New PrintDocument
        pd.DocumentName = Me.strMeText.Trim
        pd.DefaultPageSettings.Landscape = Me.bInWayWidth
        Dim pdl As New PrintDialog
        Dim pdsl As New Printing.PrinterSettings
        AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage

        Try

            Using frmLabel_Print As New frmLabelPrint()
                If (frmLabel_Print.ShowDialog = DialogResult.OK) Then
                    Me.sngLabelSizeWidth = frmLabel_Print.fnGetSizeWidth
                    Me.sngLabelSizeHeight = frmLabel_Print.fnGetSizeHeight
                    Me.sngLabelStartX = frmLabel_Print.fnGetLocationX
                    Me.sngLabelStartY = frmLabel_Print.fnGetLocationY
                    Me.sngLabelGapWidth = frmLabel_Print.fnGetGapWidth
                    Me.sngLabelGapHeight = frmLabel_Print.fnGetGapHeight
                    Me.intLabelCountColumn = CInt(frmLabel_Print.fnGetCountWidth)
                    Me.intLabelCountRow = CInt(frmLabel_Print.fnGetCountHeight)
                    Me.intStartIndex = frmLabel_Print.fnGetStrartIndex
                    Me.intPageIndex = Me.intStartIndex
                    If (isPrintSettingTF) Then
                        pdl.Document = pd
                        If (pdl.ShowDialog = DialogResult.OK) Then
                            pd.Print()
                        End If
                    Else
                        pd.Print()
                    End If
                End If
            End Using
        Catch ex As Exception
            Throw New Exception("DF_DM_Label:sbPrintDocumentDirect:1" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

#End Region
#Region "Functions"

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim sngL As Single = 0.0F
        Dim sngT As Single = 0.0F
        Dim sngSizeWidth As Single = 0.0F
        Dim sngSizeHeight As Single = 0.0F
        Dim md As MyCode
        Dim font As Font
        Dim rect As RectangleF
        Dim sngWidthDivider As Single
        Dim sngHeightDivider As Single
        Dim sngHeightMargin As Single
        Dim intCodeIndex As Integer

        Try
            sngL = 0.0F      '좌표 초기화
            sngT = 0.0F
            sngSizeHeight = 0.0F
            sngSizeWidth = 0.0F

            ' HardMarginX is in hundredths of an inch, and 0.254 converts it to mm: a margin of 25
            ' gives 6.35. It is subtracted so positions are measured from the paper edge, not from
            ' the printable origin.
            sngWidthDivider = CSng(ev.PageSettings.HardMarginX * 0.254)
            sngHeightDivider = CSng(ev.PageSettings.HardMarginY * 0.254)
            ev.Graphics.PageUnit = GraphicsUnit.Millimeter

            ' Stops when the items run out or the page's cells are full.
            While Me.intListIndex < Me.aryData.Count And Me.intPageIndex < Me.intLabelCountColumn * Me.intLabelCountRow ' 라벨 한장에 들어있는 라벨수 카운트 체크 

                ' Column is index Mod columns and row is Int(index / columns). With 3 columns,
                ' index 4 gives column 1 and row 1, and with startX 5, width 40, gap 2 and no
                ' margin, x is 47.
                sngL = Me.sngLabelStartX + (Int(Me.intPageIndex Mod Me.intLabelCountColumn) * (Me.sngLabelSizeWidth + Me.sngLabelGapWidth)) - sngWidthDivider
                sngT = CSng(Me.sngLabelStartY + (Int(CDbl(Me.intPageIndex) / CDbl(Me.intLabelCountColumn)) * (Me.sngLabelSizeHeight + Me.sngLabelGapHeight)) - sngHeightDivider)
                sngSizeHeight = 0.0F
                sngHeightMargin = 0.0F
                md = CType(Me.aryData(Me.intListIndex), MyCode)
                ' fnText holds colon-separated line specs, each "weight,align,style,size"; the
                ' weights are summed here so each line's share can be computed.
                For i As Integer = 0 To md.fnText.Split(":"c).Length - 1
                    sngSizeHeight = sngSizeHeight + CSng((md.fnText.Split(":"c))(i).Split(","c)(0))
                Next

                For intCodeIndex = 0 To md.fnCode.Count - 1

                    Me.strText = CStr(md(intCodeIndex))
                    ' Each line gets label height × its weight / total weight: weights 2 and 1 on
                    ' a 30 mm label give 20 and 10 mm. fnText needs a spec for every fnCode entry.
                    rect = New RectangleF(sngL, sngT + sngHeightMargin, Me.sngLabelSizeWidth, Me.sngLabelSizeHeight * CSng((md.fnText.Split(":"c))(intCodeIndex).Split(","c)(0)) / sngSizeHeight)
                    ' Only "B" in the third field gives bold; the fourth field is the font size in
                    ' points.
                    If ((md.fnText.Split(":"c))(intCodeIndex).Split(","c)(2) = "B") Then
                        font = New Font("굴림", CSng(((md.fnText.Split(":"c))(intCodeIndex).Split(","c))(3)), FontStyle.Bold)
                    Else
                        font = New Font("굴림", CSng(((md.fnText.Split(":"c))(intCodeIndex).Split(","c))(3)), FontStyle.Regular)
                    End If

                    Select Case ((md.fnText.Split(":"c))(intCodeIndex).Split(","c))(1)
                        Case "L"
                            ev.Graphics.DrawString(Me.strText, font, Brushes.Black, rect, Me.strNear)
                        Case "R"
                            ev.Graphics.DrawString(Me.strText, font, Brushes.Black, rect, Me.strFar)
                        Case Else
                            ev.Graphics.DrawString(Me.strText, font, Brushes.Black, rect, Me.strCenter)
                    End Select
                    ' A font is made per line, so each is disposed right after drawing.
                    font.Dispose()

                    ' Moves the next line below this one by the same proportional height.
                    sngHeightMargin = sngHeightMargin + (Me.sngLabelSizeHeight * CSng((md.fnText.Split(":"c))(intCodeIndex).Split(","c)(0)) / sngSizeHeight)
                Next

                Me.intListIndex = Me.intListIndex + 1
                Me.intPageIndex = Me.intPageIndex + 1

            End While

            ' Items remain, so the next page starts from cell 0 rather than the start cell.
            If (Me.intListIndex < Me.aryData.Count) Then
                Me.intPageIndex = 0
                ev.HasMorePages = True
            Else
                ev.HasMorePages = False
                ' Resetting lets the same object print again, as when the user prints from the
                ' preview after it has rendered.
                Me.intListIndex = 0
                Me.intPageIndex = Me.intStartIndex
            End If
            sngT = Me.sngLabelStartY
        Catch ex As Exception
            Throw New Exception("DF_DM_Label:RealPrint:1" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

#End Region

End Class
