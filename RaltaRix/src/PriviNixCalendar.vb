''' <summary>
''' Month-view calendar control that lays out a 7-by-7 grid inside pnlCalendarContents: one row of
''' weekday header labels above six rows of PriviNixCalendarDay cells covering 42 consecutive days.
''' Load builds the controls once, SizeChanged re-lays them out, and fnInitCarendalDate refills
''' every cell from dtCurrDate when the date is set, items are cleared or a year/month navigation
''' label is clicked. Callers place items on single days with fnItemAdd, and clicks, double clicks,
''' mouse-enter and item double clicks on cells come back out as this control's own events.
''' blnFormLoadComplete gates all layout and date work until Load has created the cells. The class
''' also holds a table-driven solar-to-lunar converter and a holiday lookup built on it, which share
''' the strDaydiff/strSDay fields.
''' </summary>
<System.ComponentModel.DefaultEvent("evDateChange")> _
Public Class PriviNixCalendar
    ''' <summary>
    ''' Set by fnInitCarendalDate to the date shown in cell 1, which is always a day before the 1st
    ''' of the current month.
    ''' </summary>
    Dim dtStartDate As Date = Now '달력시작시점
    ''' <summary>
    ''' Set by fnInitCarendalDate to the day after cell 42, so the shown range is dtStartDate up to
    ''' but not including this date.
    ''' </summary>
    Dim dtEndDate As Date = Now    '달력종료시점
    ''' <summary>
    ''' Only its year and month pick the grid; the day part is kept and carried through the
    ''' AddMonths/AddYears navigation.
    ''' </summary>
    Dim dtCurrDate As Date = Now    '현재달력의 기준날자
    ''' <summary>
    ''' Slots 1 to 7 hold the Sunday-to-Saturday header labels; slot 0 stays Nothing.
    ''' </summary>
    Dim lblCalCellLabel(7) As Label
    ''' <summary>
    ''' Slots 1 to 42 hold the day cells in row-major order, so cell = (row - 2) * 7 + column for
    ''' grid rows 2 to 7; slot 0 stays Nothing.
    ''' </summary>
    Dim ucCalendarDay(42) As PriviNixCalendarDay
    ''' <summary>
    ''' The one cell currently marked selected; fnCalCellClick unmarks it before marking the next,
    ''' so at most one cell is highlighted.
    ''' </summary>
    Dim ucSelectedDay As PriviNixCalendarDay
    Dim PopMenuCell As ContextMenuStrip
    Dim PopMenuCellItem As ContextMenuStrip
    Dim ImgIcon As ImageList
    ''' <summary>
    ''' Becomes True only at the end of Load, after the cell arrays exist; fnInitCarendalDate and
    ''' fnCelendarSizeChange return at once while it is False.
    ''' </summary>
    Dim blnFormLoadComplete As Boolean = False
    ''' <summary>
    ''' Comma-separated month codes built by fninit_aDaydiff and split by fnSoltoLun; twelve entries
    ''' per year.
    ''' </summary>
    Dim strDaydiff As String = ""
    ''' <summary>
    ''' Comma-separated month lengths built by fninit_aSDay; February is patched after splitting.
    ''' </summary>
    Dim strSDay As String = ""

    ''' <summary>
    ''' Split copies of the two strings above, rebuilt on each fnSoltoLun call.
    ''' </summary>
    Dim strTmpDaydiff() As String
    Dim strTmpSDay() As String

#Region " User Event Definition "
    ''' <summary>
    ''' Raised only by the four navigation label clicks, after the grid has been refilled; setting
    ''' fnSetDate does not raise it.
    ''' </summary>
    Public Event evDateChange(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Relayed from a day cell with this control as sender and the cell's date as dtCurrentDate.
    ''' </summary>
    Public Event evCellClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrentDate As Date)
    Public Event evCellDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrentDate As Date)
    ''' <summary>
    ''' Unlike the other cell events, the sender here is the day cell itself, and it is raised only
    ''' for cells reporting a day above zero.
    ''' </summary>
    Public Event evCellMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrentDate As Date)
    Public Event evItemDoubleClick(ByVal sender As Object, ByVal ItemDiv As String, ByVal Idx As Integer)
#End Region

    Private Sub PriviNixCalendar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Docking resizes the panel, which fires SizeChanged; fnCelendarSizeChange ignores it
        ' because the load flag is still False.
        pnlCalendarContents.Dock = DockStyle.Fill
        ' Creates labels and cells once. No dates are filled here: the grid is first filled by
        ' fnSetDate, fnItemClear or a navigation click after the flag below is set.
        fnInitCarendalControl()

        blnFormLoadComplete = True
    End Sub
    '달력공통컨트롤 RightClick시 팝업메뉴 표시
    Public Property fnPopMenuCell() As ContextMenuStrip
        Get
            Return PopMenuCell
        End Get
        Set(ByVal value As ContextMenuStrip)
            ' Only stores the menu. Cells copy it once in fnInitCarendalControl during Load, so
            ' assign it before Load for it to reach the cells.
            PopMenuCell = value
        End Set
    End Property
    '달력아이템 RightClick시 팝업메뉴 표시
    Public Property fnPopMenuCellitem() As ContextMenuStrip
        Get
            Return PopMenuCellItem
        End Get
        Set(ByVal value As ContextMenuStrip)
            ' Same as fnPopMenuCell: cells copy this menu only when they are created in Load.
            PopMenuCellItem = value
        End Set
    End Property
    '달력의 기준날자 설정
    Public Property fnSetDate() As Date
        Get
            Return dtCurrDate
        End Get
        Set(ByVal value As Date)
            ' Storing the date always works; the refill below does nothing until Load has
            ' completed.
            dtCurrDate = value
            fnInitCarendalDate()
        End Set
    End Property
    Public ReadOnly Property fnGetStartDate() As Date
        Get
            Return dtStartDate
        End Get
    End Property
    Public ReadOnly Property fnGetEndDate() As Date
        Get
            ' Exclusive bound: one day after the last visible cell.
            Return dtEndDate
        End Get
    End Property
    '달력의 기본그림 설정
    Public Property fnSetImageList() As ImageList
        Get
            Return ImgIcon
        End Get
        Set(ByVal value As ImageList)
            ImgIcon = value
            Dim i As Integer = 0
            ' Before Load the cells are Nothing, so the first assignment throws and is swallowed;
            ' the list stays stored in ImgIcon and fnItemAdd applies it to each target cell later.
            Try
                For i = 1 To 42
                    ucCalendarDay(i).fnSetImageList = ImgIcon
                Next
            Catch ex As Exception

            End Try
        End Set
    End Property
    '달력아이템 추가
    Public Sub fnItemAdd(ByVal dtTargetDate As Date, _
                         ByVal ItemDiv As String, ByVal Idx As Integer, ByVal ItemName As String, _
                         ByVal ItemToolTip As String, ByVal ImageIndex As Integer, ByVal ItemColor As Color)
        Dim i As Integer = 0
        Dim ucTragetCellDay As PriviNixCalendarDay = Nothing
        Try
            ' Linear search for the first cell whose date equals the target's date part; a date
            ' outside the 42 shown days finds no cell and the item is silently dropped.
            For i = 1 To 42
                If ucCalendarDay(i).fnGetDate = dtTargetDate.Date Then
                    ucTragetCellDay = ucCalendarDay(i)
                    Exit For
                End If
            Next
            If Not (ucTragetCellDay Is Nothing) Then
                ' Re-applied here so an image list set before the cells existed still reaches the
                ' cell that gets the item.
                ucTragetCellDay.fnSetImageList = ImgIcon
                ucTragetCellDay.fnItemAdd(ItemDiv, Idx, ItemName, ItemToolTip, ImageIndex, ItemColor)
            End If
        Catch ex As Exception

        End Try
    End Sub
    '달력아이템 초기화
    Public Sub fnItemClear()
        ' Clears by rebuilding the whole view: every cell is reset through fnInitControl and dates
        ' and holiday labels are refilled, so all items added with fnItemAdd go away.
        fnInitCarendalDate()
    End Sub

#Region " Private Function Definition "

    ''' <summary>
    ''' Builds the header labels and the 42 day cells as children of the panel and wires each cell's
    ''' events to the relay handlers; run once from Load, and later sizing is done by
    ''' fnCelendarSizeChange.
    ''' </summary>
    Private Sub fnInitCarendalControl()
        Dim i As Integer = 1
        Dim j As Integer = 1
        Dim intWidth As Integer = 0
        Dim intlastWidth As Integer = 0
        Dim intHeight As Integer = 0
        Dim intlastHeight As Integer = 0

        ' Columns get an equal rounded width after a 2-pixel margin, and the last column takes the
        ' remainder. For a 705-pixel panel: CInt(703 / 7) = 100 and the last width is 705 - 600 -
        ' 2 = 103.
        intWidth = CInt((pnlCalendarContents.Size.Width - 2) / 7)
        intlastWidth = pnlCalendarContents.Size.Width - intWidth * 6 - 2
        ' Six day rows share the height left after the 22-pixel header band. For a 622-pixel
        ' panel: CInt(600 / 6) = 100 and the last row gets 622 - 500 - 22 = 100.
        intHeight = CInt((pnlCalendarContents.Size.Height - 22) / 6)
        intlastHeight = pnlCalendarContents.Size.Height - intHeight * 5 - 22
        Dim intCol As Integer
        Dim intRow As Integer
        Try
            ' Row 1 yields the seven header labels (counter i) and rows 2 to 7 yield the 42 day
            ' cells (counter j), each in column order.
            For intRow = 1 To 7
                For intCol = 1 To 7
                    If intRow = 1 Then

                        lblCalCellLabel(i) = New Label
                        lblCalCellLabel(i).Parent = pnlCalendarContents
                        ' Other columns are one pixel narrower than their step, leaving a 1-pixel
                        ' gap; the last column fills to the right edge, e.g. left 601 with width
                        ' 103 reaches 704.
                        If intCol = 7 Then
                            lblCalCellLabel(i).Width = intlastWidth
                        Else
                            lblCalCellLabel(i).Width = intWidth - 1
                        End If
                        lblCalCellLabel(i).Height = 20
                        ' Column 1 starts at x = 1 and each further column adds intWidth, e.g.
                        ' column 7 at 6 * 100 + 1 = 601.
                        lblCalCellLabel(i).Left = (intCol - 1) * intWidth + 1
                        lblCalCellLabel(i).Top = 1
                        lblCalCellLabel(i).BackColor = Color.White
                        lblCalCellLabel(i).TextAlign = ContentAlignment.MiddleCenter
                        Select Case intCol
                            Case 1
                                lblCalCellLabel(i).Text = "일"
                                lblCalCellLabel(i).ForeColor = Color.Red
                            Case 2
                                lblCalCellLabel(i).Text = "월"
                            Case 3
                                lblCalCellLabel(i).Text = "화"
                            Case 4
                                lblCalCellLabel(i).Text = "수"
                            Case 5
                                lblCalCellLabel(i).Text = "목"
                            Case 6
                                lblCalCellLabel(i).Text = "금"
                            Case 7
                                lblCalCellLabel(i).Text = "토"
                                lblCalCellLabel(i).ForeColor = Color.Blue

                        End Select
                        ' Full weekday names are shown only when a column is wider than 50 pixels.
                        If intWidth > 50 Then
                            lblCalCellLabel(i).Text += "요일"
                        End If
                        i += 1
                    Else
                        ucCalendarDay(j) = New PriviNixCalendarDay
                        ucCalendarDay(j).Parent = pnlCalendarContents
                        ' Copies the current menu references into the cell; a later change to
                        ' these properties does not reach this cell.
                        ucCalendarDay(j).fnPopMenuCell = fnPopMenuCell
                        ucCalendarDay(j).fnPopMenuCellitem = fnPopMenuCellitem
                        If intCol = 7 Then
                            ucCalendarDay(j).Width = intlastWidth
                        Else
                            ucCalendarDay(j).Width = intWidth - 1
                        End If
                        If intRow = 7 Then
                            ucCalendarDay(j).Height = intlastHeight - 1
                            ucCalendarDay(j).Left = (intCol - 1) * intWidth + 1
                            ' Rows are shifted up by intHeight - 21 so row 2 starts just under the
                            ' header: row 2 top = 100 + 1 - 79 = 22 and row 3 top = 122 for
                            ' intHeight 100.
                            ucCalendarDay(j).Top = (intRow - 1) * intHeight + 1 - (intHeight - 21)
                        Else
                            ucCalendarDay(j).Height = intHeight - 1
                            ucCalendarDay(j).Left = (intCol - 1) * intWidth + 1
                            ucCalendarDay(j).Top = (intRow - 1) * intHeight + 1 - (intHeight - 21)
                        End If
                        Select Case intCol
                            Case 1
                                ucCalendarDay(j).ForeColor = Color.Red
                            Case 7
                                ucCalendarDay(j).ForeColor = Color.Blue

                        End Select
                        ' Handlers are added only here, once per cell; calling this method again
                        ' would create a second set of cells and handlers.
                        AddHandler ucCalendarDay(j).evCellClick, AddressOf fnCalCellClick
                        AddHandler ucCalendarDay(j).evCellDoubleClick, AddressOf fnCalCellDoubleClick
                        AddHandler ucCalendarDay(j).evCellMouseEnter, AddressOf fnCalCellMouseEnter
                        AddHandler ucCalendarDay(j).evItemDoubleClick, AddressOf fnItemDoubleClick
                        j += 1
                    End If
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refills the 42 cells for dtCurrDate's month in two passes: first each day with its date and
    ''' the label from DF_DATE.fnGetHoliday, then in-month days from the per-month array, whose
    ''' non-empty entries overwrite the first pass.
    ''' </summary>
    Private Sub fnInitCarendalDate()
        Dim i As Integer = 0
        Dim intDayOffset As Integer = 0
        Dim intStartPosition As Integer = 0
        Dim intTotalLoopCount As Integer = 0
        Dim dtDate As Date = Now
        Dim strHoliday As String = ""
        Dim clrFore As System.Drawing.Color = Color.Black

        ' The cell array is still Nothing before Load, so any refill requested earlier is ignored.
        If blnFormLoadComplete = False Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The navigation labels show the neighbouring month and year computed from the current
            ' date.
            lblNow.Text = dtCurrDate.ToString("yyyy년 MM월")
            lblPreMonth.Text = "◁" + dtCurrDate.AddMonths(-1).ToString("MM월")
            lblPreYear.Text = "◀" + dtCurrDate.AddYears(-1).ToString("yyyy년")
            lblNextMonth.Text = dtCurrDate.AddMonths(1).ToString("MM월") + "▷"
            lblNextYear.Text = dtCurrDate.AddYears(1).ToString("yyyy년") + "▶"

            ' Each cell is reset first so labels and items from the previous month do not survive
            ' the refill.
            For i = 1 To 42
                ucCalendarDay(i).fnInitControl()
            Next

            intTotalLoopCount = 42
            dtDate = New Date(dtCurrDate.Year, dtCurrDate.Month, 1)
            ' Weekday returns 1 for Sunday through 7 for Saturday, matching the Sunday-first
            ' columns.
            intStartPosition = Weekday(dtDate)

            ' Offset back to the Sunday before the 1st. Example: 1st on a Wednesday gives Weekday
            ' 4, offset -3, so cell 1 is three days earlier and the 1st lands in cell 4.
            intDayOffset = 0 - intStartPosition + 1
            ' When the 1st is a Sunday the offset would be 0; it becomes -7 so a full previous
            ' week is shown and the 1st lands in cell 8.
            If intDayOffset = 0 Then
                intDayOffset = -7
            End If
            dtDate = New Date(dtCurrDate.Year, dtCurrDate.Month, 1)
            dtDate = dtDate.AddDays(intDayOffset)
            intStartPosition = 1
            dtStartDate = dtDate
            For i = 1 To 42
                ' A non-empty result carries a one-letter colour code followed by the label text;
                ' an empty result means no label.
                strHoliday = DF_DATE.fnGetHoliday(dtDate, False, False)

                ' Days of the current month use R red, G gray and black otherwise; days of the
                ' neighbouring months use pink for R and gray for the rest.
                If dtCurrDate.Month = dtDate.Month Then

                    If strHoliday.Length > 0 Then
                        Dim strdiv As String = strHoliday.Substring(0, 1)
                        If strdiv = "R" Then
                            clrFore = Color.Red
                        ElseIf strdiv = "G" Then
                            clrFore = Color.Gray
                        ElseIf strdiv = "B" Then
                            clrFore = Color.Black
                        Else
                            clrFore = Color.Black
                        End If
                        ' Substring(1) drops the colour code, so a result of just "R" colours the
                        ' day red with an empty label.
                        ucCalendarDay(intStartPosition).fnSetDay(dtDate, dtDate.Day, strHoliday.Substring(1), clrFore)
                    Else
                        ucCalendarDay(intStartPosition).fnSetDay(dtDate, dtDate.Day, "", Color.Black)
                    End If
                Else

                    If strHoliday.Length > 0 Then
                        Dim strdiv As String = strHoliday.Substring(0, 1)
                        If strdiv = "R" Then
                            clrFore = Color.Pink
                        ElseIf strdiv = "G" Then
                            clrFore = Color.Gray
                        ElseIf strdiv = "B" Then
                            clrFore = Color.Gray
                        Else
                            clrFore = Color.Gray
                        End If
                        ucCalendarDay(intStartPosition).fnSetDay(dtDate, dtDate.Day, strHoliday.Substring(1), clrFore)
                    Else
                        ucCalendarDay(intStartPosition).fnSetDay(dtDate, dtDate.Day, "", Color.Gray)
                    End If
                End If
                intStartPosition = intStartPosition + 1
                dtDate = dtDate.AddDays(1)
            Next
            ' After 42 steps dtDate is one day past cell 42, which becomes the exclusive end date.
            dtEndDate = dtDate
            Dim strHolidayArr() As String
            ' Entries are taken as one per day starting with the 1st of the month; only non-empty
            ' entries change a cell.
            strHolidayArr = DF_DATE.fnGetHoliday_FromDB_Month(dtCurrDate.Year, dtCurrDate.Month)
            dtDate = New Date(dtCurrDate.Year, dtCurrDate.Month, 1)
            ' Cell holding the 1st: 1 - (-3) = 4 in the Wednesday example, 8 when the 1st is a
            ' Sunday.
            intStartPosition = 1 - intDayOffset
            ' Entries are applied in order from the cell holding the 1st. Empty
            ' entries still advance the position, and the loop stops after cell 42.
            For Each strHoliday In strHolidayArr
                If strHoliday.Length > 0 Then
                    Dim strdiv As String = strHoliday.Substring(0, 1)
                    If strdiv = "R" Then
                        clrFore = Color.Red
                    ElseIf strdiv = "G" Then
                        clrFore = Color.Gray
                    ElseIf strdiv = "B" Then
                        clrFore = Color.Black
                    Else
                        clrFore = Color.Black
                    End If
                    ucCalendarDay(intStartPosition).fnSetDay(dtDate, dtDate.Day, strHoliday.Substring(1), clrFore)
                End If
                intDayOffset = intDayOffset + 1
                dtDate = dtDate.AddDays(1)
                intStartPosition = intStartPosition + 1
                If intStartPosition > intTotalLoopCount Then Exit For
            Next

        Catch ex As Exception
            ' Any failure while filling is shown to the user with its stack trace, and cells after
            ' the failing one keep their reset state.
            MsgBox(ex.Message + vbCrLf + ex.StackTrace)
        Finally
            ' Runs on success and failure so the wait cursor is always cleared.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub pnlCalendarContents_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlCalendarContents.SizeChanged
        ' Fires on every panel resize, including the docking done before Load completes.
        fnCelendarSizeChange()
    End Sub

    ''' <summary>
    ''' Repositions the existing labels and cells with the same geometry as fnInitCarendalControl,
    ''' but enforces a minimum column width; nothing is created and no handlers are added.
    ''' </summary>
    Private Sub fnCelendarSizeChange()
        Dim i As Integer = 1
        Dim j As Integer = 1
        Dim intWidth As Integer = 0
        Dim intlastWidth As Integer = 0
        Dim intHeight As Integer = 0
        Dim intlastHeight As Integer = 0
        Dim intCol As Integer
        Dim intRow As Integer
        ' Before Load the labels and cells are Nothing, so layout is skipped.
        If blnFormLoadComplete = False Then
            Exit Sub
        End If

        intWidth = CInt((pnlCalendarContents.Size.Width - 2) / 7)
        intlastWidth = pnlCalendarContents.Size.Width - intWidth * 6 - 2
        intHeight = CInt((pnlCalendarContents.Size.Height - 22) / 6)
        intlastHeight = pnlCalendarContents.Size.Height - intHeight * 5 - 22

        ' Columns never get narrower than 60 pixels: a 352-pixel panel gives CInt(350 / 7) = 50,
        ' clamped to 60, so the grid runs to x = 421 and AutoScroll lets it scroll; heights give
        ' up 4 pixels in that case.
        If intWidth < 60 Then
            intWidth = 60
            intlastWidth = 60
            intHeight = intHeight - 4
            intlastHeight = intlastHeight - 4
            pnlCalendarContents.AutoScroll = True
        Else
            pnlCalendarContents.AutoScroll = False
        End If
        Try

            For intRow = 1 To 7
                For intCol = 1 To 7
                    If intRow = 1 Then
                        If intCol = 7 Then
                            lblCalCellLabel(i).Width = intlastWidth
                        Else
                            lblCalCellLabel(i).Width = intWidth - 1
                        End If
                        lblCalCellLabel(i).Left = (intCol - 1) * intWidth + 1

                        ' Text is reassigned before the suffix check so repeated resizes never
                        ' append the suffix twice; with a clamped width of 60 the full names are
                        ' always shown.
                        Select Case intCol
                            Case 1
                                lblCalCellLabel(i).Text = "일"
                                lblCalCellLabel(i).ForeColor = Color.Red
                            Case 2
                                lblCalCellLabel(i).Text = "월"
                            Case 3
                                lblCalCellLabel(i).Text = "화"
                            Case 4
                                lblCalCellLabel(i).Text = "수"
                            Case 5
                                lblCalCellLabel(i).Text = "목"
                            Case 6
                                lblCalCellLabel(i).Text = "금"
                            Case 7
                                lblCalCellLabel(i).Text = "토"
                                lblCalCellLabel(i).ForeColor = Color.Blue
                        End Select
                        If intWidth > 50 Then
                            lblCalCellLabel(i).Text += "요일"
                        End If
                        i += 1
                    Else
                        If intCol = 7 Then
                            ucCalendarDay(j).Width = intlastWidth
                        Else
                            ucCalendarDay(j).Width = intWidth - 1
                        End If
                        If intRow = 7 Then
                            ucCalendarDay(j).Height = intlastHeight - 1
                            ucCalendarDay(j).Left = (intCol - 1) * intWidth + 1
                            ucCalendarDay(j).Top = (intRow - 1) * intHeight + 1 - (intHeight - 21)
                        Else
                            ucCalendarDay(j).Height = intHeight - 1
                            ucCalendarDay(j).Left = (intCol - 1) * intWidth + 1
                            ucCalendarDay(j).Top = (intRow - 1) * intHeight + 1 - (intHeight - 21)
                        End If

                        j += 1
                    End If
                Next
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Relays mouse-enter only for cells reporting a positive day; for the others the cell's
    ''' context menu is removed.
    ''' </summary>
    Private Sub fnCalCellMouseEnter(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrnetDate As Date)
        Dim ucCellDay As PriviNixCalendarDay = Nothing
        Try
            ' A sender that is not a day cell throws here, the exception is swallowed and
            ' ucCellDay stays Nothing, so nothing happens.
            ucCellDay = DirectCast(sender, PriviNixCalendarDay)
        Catch ex As Exception
        End Try
        If ucCellDay Is Nothing = False Then
            If ucCellDay.fnGetDay > 0 Then
                RaiseEvent evCellMouseEnter(ucCellDay, e, dtCurrnetDate)
            Else
                ucCellDay.ContextMenuStrip = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' 클릭한 날짜 셀을 선택 표시하고 달력의 evCellClick 을 발생
    ''' </summary>
    Private Sub fnCalCellClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrnetDate As Date)
        ' Keeps a single selection: the previous cell is unmarked before the sender is marked and
        ' stored.
        If ucSelectedDay Is Nothing = False Then ucSelectedDay.fnSetUnSelectedDay()
        ucSelectedDay = DirectCast(sender, PriviNixCalendarDay)
        ucSelectedDay.fnSetSelectedDay()
        RaiseEvent evCellClick(Me, e, dtCurrnetDate)
    End Sub
    ''' <summary>
    ''' Passes this control, not the cell, as sender, with the date the cell supplied.
    ''' </summary>
    Private Sub fnCalCellDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtCurrnetDate As Date)
        RaiseEvent evCellDoubleClick(Me, e, dtCurrnetDate)
    End Sub
    ''' <summary>
    ''' Passes the item's division string and index through unchanged, with this control as sender.
    ''' </summary>
    Private Sub fnItemDoubleClick(ByVal sender As Object, ByVal ItemDiv As String, ByVal ItemIdx As Integer)
        RaiseEvent evItemDoubleClick(Me, ItemDiv, ItemIdx)
    End Sub

    '양력<->음력변환 배열 측정
    'aDaydiff 배열을 실제로 측정한다. 
    'aDaydiff 배열 요소 1841년부터
    Public Sub fninit_aDaydiff()
        ' Each group of twelve codes is one year. fnSoltoLun reads 1 and 2 as single months of 29
        ' and 30 days, and 3 to 6 as a month followed by an extra month with summed lengths 58,
        ' 59, 59 and 60.
        strDaydiff = "1,2,4,1,1,2,1,2,1,2,2,1,"
        strDaydiff += "2,2,1,2,1,1,2,1,2,1,2,1,"
        strDaydiff += "2,2,2,1,2,1,4,1,2,1,2,1,"
        strDaydiff += "2,2,1,2,1,2,1,2,1,2,1,2,"
        strDaydiff += "1,2,1,2,2,1,2,1,2,1,2,1,"
        strDaydiff += "2,1,2,1,5,2,1,2,2,1,2,1,"
        strDaydiff += "2,1,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff += "2,1,2,3,2,1,2,1,2,1,2,2,"
        strDaydiff += "2,1,2,1,1,2,1,1,2,2,1,2,"
        strDaydiff += "2,2,1,2,1,1,2,1,2,1,5,2,"
        strDaydiff += "2,1,2,2,1,1,2,1,2,1,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff += "1,2,1,2,1,2,5,2,1,2,1,2,"
        strDaydiff += "1,1,2,1,2,2,1,2,2,1,2,1,"
        strDaydiff += "2,1,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff += "1,2,1,1,5,2,1,2,1,2,2,2,"
        strDaydiff += "1,2,1,1,2,1,1,2,2,1,2,2,"
        strDaydiff += "2,1,2,1,1,2,1,1,2,1,2,2,"
        strDaydiff += "2,1,6,1,1,2,1,1,2,1,2,2,"
        strDaydiff += "1,2,2,1,2,1,2,1,2,1,1,2,"
        strDaydiff += "2,1,2,1,2,2,1,2,2,3,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,2,2,1,2,1,2,2,1,2,1,2,"
        strDaydiff += "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff += "2,1,1,2,4,1,2,2,1,2,2,1,"
        strDaydiff += "2,1,1,2,1,1,2,2,1,2,2,2,"
        strDaydiff += "1,2,1,1,2,1,1,2,1,2,2,2,"
        strDaydiff += "1,2,2,3,2,1,1,2,1,2,2,1,"
        strDaydiff += "2,2,2,1,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,2,2,1,2,1,2,1,1,5,2,1,"
        strDaydiff += "2,2,1,2,2,1,2,1,2,1,1,2,"
        strDaydiff += "1,2,1,2,2,1,2,1,2,2,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,1,2,1,2,4,2,1,2,2,1,2,"
        strDaydiff += "1,1,2,1,2,1,2,1,2,2,2,1,"
        strDaydiff += "2,1,1,2,1,1,2,1,2,2,2,1,"
        strDaydiff += "2,2,1,1,5,1,2,1,2,2,1,2,"
        strDaydiff += "2,2,1,1,2,1,1,2,1,2,1,2,"
        strDaydiff += "2,2,1,2,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,2,4,2,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,1,2,2,1,2,2,1,2,1,1,2,"
        strDaydiff += "1,2,1,2,1,2,5,2,2,1,2,1,"
        strDaydiff += "1,2,1,2,1,2,1,2,2,1,2,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,1,2,1,1,2,1,2,2,2,1,2,"
        strDaydiff += "2,1,1,2,3,2,1,2,2,1,2,2,"
        strDaydiff += "2,1,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff += "2,1,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff += "2,2,1,5,2,1,1,2,1,2,1,2,"
        strDaydiff += "2,1,2,2,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff += "1,5,2,1,2,2,1,2,1,2,1,2,"
        strDaydiff += "1,2,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff += "1,1,2,1,1,5,2,2,1,2,2,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,1,2,1,1,2,1,2,1,2,2,2,"
        strDaydiff += "1,2,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff += "2,1,2,1,5,1,2,1,2,1,2,1,"
        strDaydiff += "2,2,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff += "1,2,2,1,2,1,2,1,2,1,2,1,"
        strDaydiff += "2,1,5,2,2,1,2,1,2,1,2,1,"
        strDaydiff += "2,1,2,1,2,1,2,2,1,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,5,2,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff += "2,1,2,1,1,2,1,2,1,2,2,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,2,1,2,3,2,1,1,2,2,1,2,"
        strDaydiff += "2,2,1,2,1,1,2,1,1,2,2,1,"
        strDaydiff += "2,2,1,2,2,1,1,2,1,2,1,2,"
        strDaydiff += "1,2,2,4,1,2,1,2,1,2,1,2,"
        strDaydiff += "1,2,1,2,1,2,2,1,2,1,2,1,"
        strDaydiff += "2,1,1,2,2,1,2,1,2,2,1,2,"
        strDaydiff += "1,5,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff += "2,1,2,1,1,5,1,2,2,1,2,2,"
        strDaydiff += "2,1,2,1,1,2,1,1,2,2,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "2,2,1,2,1,1,2,1,1,2,1,2,"
        strDaydiff += "2,2,1,2,5,1,2,1,2,1,1,2,"
        strDaydiff += "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff += "1,2,1,2,1,2,2,1,2,1,2,1,"
        strDaydiff += "2,3,2,1,2,2,1,2,2,1,2,1,"
        strDaydiff += "2,1,1,2,1,2,1,2,2,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,5,2,2,1,2,2,"
        strDaydiff += "1,2,1,1,2,1,1,2,2,1,2,2,"
        strDaydiff += "2,1,2,1,1,2,1,1,2,1,2,2,"
        strDaydiff += "2,1,2,2,3,2,1,1,2,1,2,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,2,2,1,2,1,2,1,2,1,1,2,"
        strDaydiff += "2,1,2,1,2,2,1,2,1,2,1,1,"
        strDaydiff += "2,1,2,5,2,1,2,2,1,2,1,2,"
        strDaydiff += "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff += "2,1,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff += "1,5,1,2,1,1,2,2,1,2,2,2,"
        strDaydiff += "1,2,1,1,2,1,1,2,1,2,2,2,"
        strDaydiff += "1,2,2,1,1,5,1,2,1,2,2,1,"
        strDaydiff += "2,2,2,1,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,2,2,1,2,1,2,1,1,2,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,2,2,1,6,1,2,1,2,1,1,2,"
        strDaydiff += "1,2,1,2,2,1,2,2,1,2,1,2,"
        strDaydiff += "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff += "2,1,4,1,2,1,2,1,2,2,2,1,"
        strDaydiff += "2,1,1,2,1,1,2,1,2,2,2,1,"
        strDaydiff += "2,2,1,1,2,1,4,1,2,2,1,2,"
        strDaydiff += "2,2,1,1,2,1,1,2,1,2,1,2,"
        strDaydiff += "2,2,1,2,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,2,1,2,2,4,1,1,2,1,2,1,"
        strDaydiff += "2,1,2,2,1,2,2,1,2,1,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,2,1,2,1,2,2,1,2,2,1,2,"
        strDaydiff += "1,1,2,4,1,2,1,2,2,1,2,2,"
        strDaydiff += "1,1,2,1,1,2,1,2,2,2,1,2,"
        strDaydiff += "2,1,1,2,1,1,2,1,2,2,1,2,"
        strDaydiff += "2,5,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff += "2,1,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff += "2,2,1,2,1,2,3,2,1,2,1,2,"
        strDaydiff += "2,1,2,2,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff += "1,2,1,2,4,2,1,2,1,2,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,2,1,1,2,2,1,2,2,1,2,2,"
        strDaydiff += "1,1,2,1,1,2,1,2,2,1,2,2,"
        strDaydiff += "2,1,4,1,1,2,1,2,1,2,2,2,"
        strDaydiff += "1,2,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff += "2,1,2,1,2,1,1,5,2,1,2,2,"
        strDaydiff += "1,2,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff += "1,2,2,1,2,1,2,1,2,1,2,1,"
        strDaydiff += "2,1,2,1,2,5,2,1,2,1,2,1,"
        strDaydiff += "2,1,2,1,2,1,2,2,1,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,2,1,2,2,1,"
        '---------------------------------------------------------------------
        strDaydiff += "2,1,2,3,2,1,2,1,2,2,2,1,"
        strDaydiff += "2,1,2,1,1,2,1,2,1,2,2,2,"
        strDaydiff += "1,2,1,2,1,1,2,1,1,2,2,1,"
        strDaydiff += "2,2,5,2,1,1,2,1,1,2,2,1,"
        strDaydiff += "2,2,1,2,2,1,1,2,1,2,1,2,"
        strDaydiff += "1,2,2,1,2,1,5,2,1,2,1,2,"
        strDaydiff += "1,2,1,2,1,2,2,1,2,1,2,1,"
        strDaydiff += "2,1,1,2,2,1,2,1,2,2,1,2,"
        strDaydiff += "1,2,1,1,5,2,1,2,2,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,1,2,2,2,1,"
        '---------------------------------------------------------------------
        strDaydiff += "2,1,2,1,1,2,1,1,2,2,2,1,"
        strDaydiff += "2,2,1,5,1,2,1,1,2,2,1,2,"
        strDaydiff += "2,2,1,2,1,1,2,1,1,2,1,2,"
        strDaydiff += "2,2,1,2,1,2,1,5,2,1,1,2,"
        strDaydiff += "2,1,2,2,1,2,1,2,1,2,1,1,"
        strDaydiff += "2,2,1,2,1,2,2,1,2,1,2,1,"
        strDaydiff += "2,1,1,2,1,6,1,2,2,1,2,1,"
        strDaydiff += "2,1,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff += "1,2,1,1,2,1,1,2,2,1,2,2,"
        strDaydiff += "2,1,2,3,2,1,1,2,2,1,2,2,"
        '---------------------------------------------------------------------
        strDaydiff += "2,1,2,1,1,2,1,1,2,1,2,2,"
        strDaydiff += "2,1,2,2,1,1,2,1,1,5,2,2,"
        strDaydiff += "1,2,2,1,2,1,2,1,1,2,1,2,"
        strDaydiff += "1,2,2,1,2,2,1,2,1,2,1,1,"
        strDaydiff += "2,1,2,2,1,5,2,2,1,2,1,2,"
        strDaydiff += "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff += "2,1,1,2,1,2,1,2,2,1,2,2,"
        strDaydiff += "1,2,1,1,5,1,2,1,2,2,2,2,"
        strDaydiff += "1,2,1,1,2,1,1,2,1,2,2,2,"
        strDaydiff += "1,2,2,1,1,2,1,1,2,1,2,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,2,5,2,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,2,2,1,2,1,2,1,1,2,1,2,"
        strDaydiff += "1,2,2,1,2,2,1,5,2,1,1,2,"
        strDaydiff += "1,2,1,2,2,1,2,1,2,2,1,2,"
        strDaydiff += "1,1,2,1,2,1,2,2,1,2,2,1,"
        strDaydiff += "2,1,1,2,3,2,2,1,2,2,2,1,"
        strDaydiff += "2,1,1,2,1,1,2,1,2,2,2,1,"
        strDaydiff += "2,2,1,1,2,1,1,2,1,2,2,1,"
        strDaydiff += "2,2,2,3,2,1,1,2,1,2,1,2,"
        strDaydiff += "2,2,1,2,1,2,1,1,2,1,2,1,"
        '---------------------------------------------------------------------
        strDaydiff += "2,2,1,2,2,1,2,1,1,2,1,2,"
        strDaydiff += "1,5,2,2,1,2,1,2,2,1,1,2,"
        strDaydiff += "1,2,1,2,1,2,2,1,2,2,1,2,"
        strDaydiff += "1,1,2,1,2,1,5,2,2,1,2,2,"
        strDaydiff += "1,1,2,1,1,2,1,2,2,2,1,2,"
        strDaydiff += "2,1,1,2,1,1,2,1,2,2,1,2,"
        strDaydiff += "2,2,1,1,5,1,2,1,2,1,2,2,"
        strDaydiff += "2,1,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff += "2,1,2,2,1,2,1,1,2,1,2,1,"
        strDaydiff += "2,1,6,2,1,2,1,1,2,1,2,1,"
        '---------------------------------------------------------------------
        strDaydiff += "2,1,2,2,1,2,1,2,1,2,1,2,"
        strDaydiff += "1,2,1,2,1,2,1,2,5,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,2,2,1,2,2,"
        strDaydiff += "1,1,2,1,1,2,1,2,2,1,2,2,"
        strDaydiff += "2,1,1,2,3,2,1,2,1,2,2,2,"
        strDaydiff += "1,2,1,2,1,1,2,1,2,1,2,2,"
        strDaydiff += "2,1,2,1,2,1,1,2,1,2,1,2,"
        strDaydiff += "2,1,2,5,2,1,1,2,1,2,1,2,"
        strDaydiff += "1,2,2,1,2,1,2,1,2,1,2,1,"
        strDaydiff += "2,1,2,1,2,2,1,2,1,2,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,5,2,1,2,1,2,2,1,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,2,1,2,2,1,"
        strDaydiff += "2,1,2,1,1,5,2,1,2,2,2,1,"
        strDaydiff += "2,1,2,1,1,2,1,2,1,2,2,2,"
        strDaydiff += "1,2,1,2,1,1,2,1,1,2,2,2,"
        strDaydiff += "1,2,2,1,5,1,2,1,1,2,2,1,"
        strDaydiff += "2,2,1,2,2,1,1,2,1,1,2,2,"
        strDaydiff += "1,2,1,2,2,1,2,1,2,1,2,1,"
        strDaydiff += "2,1,5,2,1,2,2,1,2,1,2,1,"
        strDaydiff += "2,1,1,2,1,2,2,1,2,2,1,2,"
        '---------------------------------------------------------------------
        strDaydiff += "1,2,1,1,2,1,5,2,2,2,1,2,"
        strDaydiff += "1,2,1,1,2,1,2,1,2,2,2,1,"
        strDaydiff += "2,1,2,1,1,2,1,1,2,2,1,2,"
        strDaydiff += "2,2,1,2,1,4,1,1,2,1,2,2,"
        strDaydiff += "2,2,1,2,1,1,2,1,1,2,1,2,"
        strDaydiff += "2,2,1,2,1,2,1,2,1,1,2,1,"
        strDaydiff += "2,2,1,2,5,2,1,2,1,2,1,1,"
        strDaydiff += "2,1,2,2,1,2,2,1,2,1,2,1,"
        strDaydiff += "2,1,1,2,1,2,2,1,2,2,1,2,"
        strDaydiff += "1,5,1,2,1,2,1,2,2,2,1,2,"
        ' The final group has no trailing comma, so Split produces no empty last element that CInt
        ' would have to convert.
        strDaydiff += "1,2,1,1,2,1,1,2,2,1,2,2"
    End Sub

    Public Sub fninit_aSDay()
        ' Month lengths January to December; the February 0 is overwritten with 28 or 29 by
        ' fnSoltoLun before any use.
        strSDay = "31,0,31,30,31,30,31,31,30,31,30,31"
    End Sub
    '윤년판단 함수
    Public Function fnDisYoon(ByVal yy As Integer) As Integer
        '윤년조건식 
        'if(년%4==0 && 년%100 != 0) || (년%400 == 0) 이면 윤년으로 설정
        '윤년이면 1, 아니면 0을 리턴한다.
        If (yy Mod 4 = 0) = False Then
            ' Worked cases: 1900 is divisible by 4 and 100 but not 400, so it returns 0; 2000 is
            ' divisible by 400 and returns 1; 2024 returns 1 at the second test.
            Return 0
        ElseIf (yy Mod 100 = 0) = False Then
            Return 1
        ElseIf (yy Mod 400 = 0) = False Then
            Return 0
        Else
            Return 1
        End If
    End Function

    '양력=>음력변환 리턴문자열은 (년수)-(음력월 2자리)-(음력일 2자리)
    'strTmpDaydiff=aDaydiff 배열(변수로 선언)
    Public Function fnSoltoLun(ByVal intYear As Integer, ByVal intMonth As Integer, ByVal intDay As Integer) As String
        ' Counts days from a fixed base up to the solar date, then peels off whole lunar years and
        ' then lunar months from the code table until the remainder fits in a month; the remainder
        ' is the lunar day. intYear must be 1841 or later and covered by the table.
        Dim lTmpSoltolun As Long
        Dim lBaseDay As Long
        Dim TmpLong As Long
        Dim TmpDay As Integer
        Dim TmpYunday As Integer
        Dim TmpSolDay As Integer
        Dim i, j As Integer
        Dim aDayTotal() As Integer

        ' Both strings are rebuilt and re-split on every call, so no state is carried from an
        ' earlier conversion.
        fninit_aSDay()
        fninit_aDaydiff()
        strTmpDaydiff = Split(strDaydiff, ",")
        strTmpSDay = Split(strSDay, ",")
        lBaseDay = 672069  '기준날짜 음력 1841년 1월 1일의 양력변환수 

        ' Only the current year's February matters, because earlier years are counted by the
        ' leap-year formula below.
        If fnDisYoon(intYear) = 1 Then '******** fnDisYoon(intYear) 윤년계산 루틴 
            strTmpSDay(1) = 29 '******** strTmpSDay(1) 윤년때 2월 달력변수 요소변경
        Else
            strTmpSDay(1) = 28 '******** strTmpSDay(1) 평년때 2월 달력변수 요소변경
        End If

        '기준년 이전의 년수에 대한 계산양력날짜 의 총수
        '윤년합산으로 1년은 365일이 아니라 나눗셈으로 처리해야함
        TmpLong = (intYear - 1) * 365L _
        + Int((intYear - 1) / 4) _
        - Int((intYear - 1) / 100) _
        + Int((intYear - 1) / 400)

        '기준월 이전의 월수에 대한 계산양력날짜 의 총수
        For i = 0 To intMonth - 2
            ' Adds the full months before intMonth: for March it adds entries 0 and 1 (31 and 28
            ' or 29); for January the loop runs zero times.
            TmpLong = TmpLong + Int(strTmpSDay(i))  ' 2월 윤년 때마다 2월-> 28->29수정 배열값설정
        Next

        '기준일까지의 일수를 더하고 기준날짜로부터의 일수로 변환
        TmpLong = TmpLong + intDay
        ' Days before 1 January 2001 are 2000 * 365 + 500 - 20 + 5 = 730485, so that date counts
        ' 730486; subtracting the base and adding 1 makes the base day count 1.
        lTmpSoltolun = TmpLong - lBaseDay + 1

        '---- aDayTotal 배열요소 1841년부터 intYear까지 초기화
        ReDim aDayTotal(intYear - 1841)
        '---- strTmpDaydiff배열에서 년도별 일수합을 구하여 aDayTotal 배열에 설정
        For i = 0 To intYear - 1841
            ' Each lunar year's total length is summed from its twelve codes, for every table year
            ' from 1841 to intYear.
            aDayTotal(i) = 0
            For j = 0 To 11
                ' A code outside 1 to 6 matches no case and reuses the previous TmpDay.
                Select Case CInt(strTmpDaydiff(i * 12 + j))
                    Case 1
                        TmpDay = 29
                    Case 2
                        TmpDay = 30
                    Case 3
                        TmpDay = 58
                    Case 4
                        TmpDay = 59
                    Case 5
                        TmpDay = 59
                    Case 6
                        TmpDay = 60
                End Select
                aDayTotal(i) = aDayTotal(i) + TmpDay
            Next
        Next

        '년씩 나누어서 변환
        i = 0
        ' Whole lunar years are removed while the remainder exceeds that year's length, so i ends
        ' as the year offset from 1841 and the remainder is a day within that year.
        Do While lTmpSoltolun > aDayTotal(i)
            lTmpSoltolun = lTmpSoltolun - aDayTotal(i)
            i = i + 1
        Loop
        '월수로 나누어서 변환
        j = 0
        Do While True
            ' Codes 1 and 2 are single months of 29 or 30 days; a remainder that fits stops the
            ' loop with j as the month offset.
            If Int(strTmpDaydiff(i * 12 + j)) <= 2 Then
                '윤달 없는 달
                TmpDay = Int(strTmpDaydiff(i * 12 + j)) + 28
                If lTmpSoltolun > TmpDay Then
                    lTmpSoltolun = lTmpSoltolun - TmpDay
                    j = j + 1
                Else
                    Exit Do
                End If
            Else
                '윤달 있는 달
                Select Case CInt(strTmpDaydiff(i * 12 + j))
                    ' The pair lengths for codes 3 to 6 are 29/29, 29/30, 30/29 and 30/30,
                    ' matching the 58 to 60 totals used for the yearly sums.
                    Case 3
                        TmpYunday = 29
                        TmpSolDay = 29
                    Case 4
                        TmpYunday = 29
                        TmpSolDay = 30
                    Case 5
                        TmpYunday = 30
                        TmpSolDay = 29
                    Case 6
                        TmpYunday = 30
                        TmpSolDay = 30
                End Select

                ' The first part is removed first; a remainder in either part stops the loop with
                ' the same j, so both parts return the same month number.
                If lTmpSoltolun > TmpYunday Then
                    lTmpSoltolun = lTmpSoltolun - TmpYunday
                    If lTmpSoltolun > TmpSolDay Then
                        lTmpSoltolun = lTmpSoltolun - TmpSolDay
                        j = j + 1
                    Else
                        Exit Do
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop

        ' Returns year, two-digit month and two-digit day joined by hyphens, e.g. i = 159, j = 0,
        ' remainder 1 gives "2000-01-01".
        Return CStr(i + 1841) + "-" + CStr(j + 1).PadLeft(2, "0"c) + "-" + CStr(lTmpSoltolun).PadLeft(2, "0"c)
    End Function

    ''' <summary>
    ''' Returns the same colour-letter-plus-label format the refill code reads: a lunar match first,
    ''' then a solar match that replaces it, or an empty string when neither matches.
    ''' </summary>
    Private Function fnGetHoliday(ByVal FeteDate As Date) As String
        Dim strRet As String = ""
        Dim strDay As String = ""
        Dim strTmp As String = ""
        strDay = fnSoltoLun(FeteDate.Year, FeteDate.Month, FeteDate.Day)
        ' Substring(5) skips the four-digit year and hyphen, leaving the lunar "MM-dd" part; a
        ' "2000-01-01" result gives "01-01".
        Select Case strDay.Substring(5)
            Case "01-10"
                strTmp = "G(음)1.10"
            Case "01-20"
                strTmp = "G(음)1.20"
            Case "02-01"
                strTmp = "G(음)2.1"
            Case "02-10"
                strTmp = "G(음)2.10"
            Case "02-20"
                strTmp = "G(음)2.20"
            Case "03-01"
                strTmp = "G(음)3.1"
            Case "03-10"
                strTmp = "G(음)3.10"
            Case "03-20"
                strTmp = "G(음)3.20"
            Case "04-01"
                strTmp = "G(음)4.1"
            Case "04-10"
                strTmp = "G(음)4.10"
            Case "04-20"
                strTmp = "G(음)4.20"
            Case "05-01"
                strTmp = "G(음)5.1"
            Case "05-10"
                strTmp = "G(음)5.10"
            Case "05-20"
                strTmp = "G(음)5.20"
            Case "06-01"
                strTmp = "G(음)6.1"
            Case "06-10"
                strTmp = "G(음)6.10"
            Case "06-20"
                strTmp = "G(음)6.20"
            Case "07-01"
                strTmp = "G(음)7.1"
            Case "07-10"
                strTmp = "G(음)7.10"
            Case "07-20"
                strTmp = "G(음)7.20"
            Case "08-01"
                strTmp = "G(음)8.1"
            Case "08-10"
                strTmp = "G(음)8.10"
            Case "08-20"
                strTmp = "G(음)8.20"
            Case "09-01"
                strTmp = "G(음)9.1"
            Case "09-10"
                strTmp = "G(음)9.10"
            Case "09-20"
                strTmp = "G(음)9.20"
            Case "10-01"
                strTmp = "G(음)10.1"
            Case "10-10"
                strTmp = "G(음)10.10"
            Case "10-20"
                strTmp = "G(음)10.20"
            Case "11-01"
                strTmp = "G(음)11.1"
            Case "11-10"
                strTmp = "G(음)11.10"
            Case "11-20"
                strTmp = "G(음)11.20"
            Case "12-01"
                strTmp = "G(음)12.1"
            Case "12-10"
                strTmp = "G(음)12.10"
            Case "12-20"
                strTmp = "G(음)12.20"
            Case "12-30"
                strTmp = "R"
            Case "01-01"
                strTmp = "R설날"
            Case "01-02"
                strTmp = "R"
            Case "08-14"
                strTmp = "R"
            Case "08-15"
                strTmp = "R추석"
            Case "08-16"
                strTmp = "R"
            Case "04-08"
                strTmp = "R석가탄신일"
        End Select

        ' This second match runs after the lunar one, so a solar fixed day such as "01-01"
        ' replaces any lunar label found for the same date.
        strRet = FeteDate.ToString("MM-dd")
        Select Case strRet
            Case "01-01"
                strTmp = "R신정"
            Case "03-01"
                strTmp = "R삼일절"
            Case "04-05"
                strTmp = "B식목일"
            Case "05-01"
                strTmp = "B근로자의날"
            Case "05-05"
                strTmp = "R어린이날"
            Case "05-08"
                strTmp = "B어버이날"
            Case "05-15"
                strTmp = "B스승의날"
            Case "06-06"
                strTmp = "R현충일"
            Case "06-25"
                strTmp = "B6.25사변일"
            Case "07-17"
                strTmp = "B제헌절"
            Case "08-15"
                strTmp = "R광복절"
            Case "10-01"
                strTmp = "B국군의날"
            Case "10-03"
                strTmp = "R개천절"
            Case "10-09"
                strTmp = "B한글날"
            Case "12-25"
                strTmp = "R크리스마스"
        End Select
        Return strTmp
    End Function

#End Region

#Region " Click Events "

    Private Sub lblPreYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPreYear.Click
        ' AddYears keeps the month and clamps the day, e.g. 29 February moves to 28 February in a
        ' non-leap year.
        dtCurrDate = dtCurrDate.AddYears(-1)
        fnInitCarendalDate()
        ' Raised after the refill, so handlers reading fnGetStartDate and fnGetEndDate see the new
        ' view and can add items to it.
        RaiseEvent evDateChange(Me, e)
    End Sub

    Private Sub lblPreMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPreMonth.Click
        ' AddMonths clamps the day to the target month's length, and the clamped day then stays:
        ' 31 March goes back to 28 or 29 February and forward again to 28 or 29 March.
        dtCurrDate = dtCurrDate.AddMonths(-1)
        fnInitCarendalDate()
        RaiseEvent evDateChange(Me, e)
    End Sub

    Private Sub lblNextMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNextMonth.Click
        ' Same clamping as the previous-month step, e.g. 31 January moves to 28 or 29 February.
        dtCurrDate = dtCurrDate.AddMonths(1)
        fnInitCarendalDate()
        RaiseEvent evDateChange(Me, e)
    End Sub
    Private Sub lblNextYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblNextYear.Click
        ' Moves one year forward with the same day clamping as AddYears(-1), then refills and
        ' raises evDateChange.
        dtCurrDate = dtCurrDate.AddYears(1)
        fnInitCarendalDate()
        RaiseEvent evDateChange(Me, e)
    End Sub


#End Region

End Class
