''' <summary>
''' A user control that picks either a single period (day, week, month, three months or year) or a
''' free start–end range, and returns start and end as boundary dates. PreNextTerm drives the picker
''' display format, the Prev/Next step size and how fnGetStartDate and fnGetEndDate round their
''' results. Property setters go through fnChangeViewTermButton and then fnViewTermStatusChange to
''' sync the toggle button, the end picker's visibility and the formats. Before the code writes a
''' picker value itself, it clears blnisEvent so that the two ValueChanged handlers return early,
''' then sets the flag back to blnLoadTF. Because blnLoadTF stays False until Load runs, events
''' gated on that flag stay silent until then.
''' </summary>
<System.ComponentModel.DefaultEvent("evDateValueChanged")> _
Public Class PriviNixDateTermPicker2
    ''' <summary>
    ''' True means range mode, with the end picker shown and Prev/Next/Today hidden. False means
    ''' single-period mode.
    ''' </summary>
    Private blnViewTermTF As Boolean = False
    Private blnViewTermEnabledTF As Boolean = True
    ''' <summary>
    ''' Checked only by the two pickers' ValueChanged handlers; the Prev, Next and Today clicks
    ''' raise evDateValueChanged without looking at it.
    ''' </summary>
    Private blnCalendarEventTF As Boolean = False
    Private PreNextTerm As PreNextTermDiv = PreNextTermDiv.TermOneMonth
    ''' <summary>
    ''' Largest allowed month distance between the two pickers. A value of zero or less turns off
    ''' the check in MaxTermCheck.
    ''' </summary>
    Private intMaxTerm As Integer = 36
    ''' <summary>
    ''' Guard against cascading events: it is False while the code sets picker values itself, and it
    ''' is only ever restored to blnLoadTF.
    ''' </summary>
    Private blnisEvent As Boolean = False
    Private blnLoadTF As Boolean = False
    Private blnCustomFormatUseTF As Boolean = False
    ''' <summary>
    ''' Nothing until fnSetCustomFormat assigns it or Load copies the start picker's format into it.
    ''' </summary>
    Private strCusTomFormat As String
    Private blnEnterToTabTF As Boolean = False
    Public Enum PreNextTermDiv
        TermOneDay = 1
        TermOneWeek = 2
        TermOneMonth = 3
        TermOneYear = 4
        TermThreeMonth = 5
        ''' <summary>
        ''' Term has the same value as TermOneDay, so every Select Case treats it as a day; Case
        ''' Else branches are reached only by values outside 1 to 5.
        ''' </summary>
        Term = TermOneDay
    End Enum

    Public Event evDateValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event evViewStatusChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub PriviNixDateTermPicker_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Runs while blnLoadTF is still False, so the layout pass cannot raise evDateValueChanged
        ' during loading.
        fnChangeViewTermButton()

        blnLoadTF = True

        blnisEvent = blnLoadTF

        ' Fills the format only when none was assigned. At this point the start picker holds
        ' whatever format the call above wrote.
        If strCusTomFormat Is Nothing Then strCusTomFormat = dtpStartDate.CustomFormat

    End Sub

    'Enter to Tab

    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal Value As Boolean)
            blnEnterToTabTF = Value
        End Set
    End Property
    '양식사용여부
    Public Property fnSetCustomFormatUseTF() As Boolean
        Get
            Return blnCustomFormatUseTF
        End Get
        Set(ByVal Value As Boolean)
            blnCustomFormatUseTF = Value
            ' Each layout-affecting setter reapplies the layout at once; after Load this may also
            ' raise evDateValueChanged.
            fnChangeViewTermButton()
        End Set
    End Property
    '양식문자열
    Public Property fnSetCustomFormat() As String
        Get
            Return strCusTomFormat
        End Get
        Set(ByVal Value As String)
            strCusTomFormat = Value
            fnChangeViewTermButton()
        End Set
    End Property
    '초기 기간일자사용 여부
    Public Property fnSetViewDefaultTerm() As Boolean
        Get
            Return blnViewTermTF
        End Get
        Set(ByVal Value As Boolean)
            blnViewTermTF = Value
            fnChangeViewTermButton()
        End Set
    End Property
    '일자변경시 Event 발생 여부
    Public Property fnSetCalendarEnentEnabled() As Boolean
        Get
            Return blnCalendarEventTF
        End Get
        Set(ByVal Value As Boolean)
            ' Only stored here; the ValueChanged handlers read it.
            blnCalendarEventTF = Value
        End Set
    End Property
    '기간내역 사용여부
    Public Property fnSetViewTermEnabled() As Boolean
        Get
            Return blnViewTermEnabledTF
        End Get
        Set(ByVal Value As Boolean)
            blnViewTermEnabledTF = Value
            fnChangeViewTermButton()
        End Set
    End Property
    '기간의 크기(월)
    Public Property fnSetMaxTerm() As Integer
        Get
            Return intMaxTerm
        End Get
        Set(ByVal Value As Integer)
            ' Not checked here; the new limit applies at the next picker change.
            intMaxTerm = Value
        End Set
    End Property
    'PreNextTerm 기준 설정
    Public Property fnSetPreNextTerm() As PreNextTermDiv
        Get
            Return PreNextTerm
        End Get
        Set(ByVal Value As PreNextTermDiv)
            PreNextTerm = Value
            fnChangeViewTermButton()
        End Set
    End Property
    '시작일자
    Public Function fnGetStartDate() As Date
        Dim StartDate As Date = Now()

        Try

            ' Rounds down to the start of the period by formatting and parsing again, which also
            ' drops the time. For example, day 17 of month 5 with TermOneMonth becomes day 1 of
            ' month 5 at midnight.
            Select Case PreNextTerm
                Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                    StartDate = CDate(dtpStartDate.Value.ToString("yyyy-MM-dd"))
                Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                    StartDate = CDate(dtpStartDate.Value.ToString("yyyy-MM-01"))
                Case PreNextTermDiv.TermOneYear
                    StartDate = CDate(dtpStartDate.Value.ToString("yyyy-01-01"))
                Case Else
                    StartDate = CDate(dtpStartDate.Value.ToString("yyyy-MM-dd"))
            End Select

        Catch ex As Exception
            ' Adds the method name to the message and keeps the original error as the inner
            ' exception.
            Throw New Exception("PriviNixDateTermPicker2:fnGetStartDate" & ex.Message & vbCrLf, ex)
        End Try

        Return StartDate
    End Function

    Public WriteOnly Property fnSetStartDate() As Date
        Set(ByVal Value As Date)
            ' Stops dtpStartDate_ValueChanged from adjusting the end picker or raising events for
            ' a value set by the caller.
            blnisEvent = False

            dtpStartDate.Value = Value

            blnisEvent = blnLoadTF
        End Set
    End Property

    '종료일자
    Public Function fnGetEndDate() As Date
        Dim EndDate As Date = Now()
        Dim tmpDate As Date
        Try

            ' Range mode rounds the end picker up to the first moment of the next period. Single
            ' mode adds one term length to the start picker. For TermThreeMonth with a start in
            ' month 5, the result is day 1 of month 8.
            If blnViewTermTF Then
                Select Case PreNextTerm
                    ' In range mode a week term moves only one day past the end picker, because
                    ' the user chose the end day directly.
                    Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                        tmpDate = dtpEndDate.Value.AddDays(1)
                        EndDate = CDate(tmpDate.ToString("yyyy-MM-dd"))
                    Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                        tmpDate = dtpEndDate.Value.AddMonths(1)
                        EndDate = CDate(tmpDate.ToString("yyyy-MM-01"))
                    Case PreNextTermDiv.TermOneYear
                        tmpDate = dtpEndDate.Value.AddYears(1)
                        EndDate = CDate(tmpDate.ToString("yyyy-01-01"))
                    Case Else
                        tmpDate = dtpEndDate.Value
                        EndDate = CDate(tmpDate.ToString("yyyy-MM-dd"))
                End Select
            Else
                Select Case PreNextTerm
                    Case PreNextTermDiv.TermOneDay
                        tmpDate = dtpStartDate.Value.AddDays(1)
                        EndDate = CDate(tmpDate.ToString("yyyy-MM-dd"))
                    Case PreNextTermDiv.TermOneWeek
                        tmpDate = dtpStartDate.Value.AddDays(7)
                        EndDate = CDate(tmpDate.ToString("yyyy-MM-dd"))
                    Case PreNextTermDiv.TermOneMonth
                        tmpDate = dtpStartDate.Value.AddMonths(1)
                        EndDate = CDate(tmpDate.ToString("yyyy-MM-01"))
                    Case PreNextTermDiv.TermThreeMonth
                        tmpDate = dtpStartDate.Value.AddMonths(3)
                        EndDate = CDate(tmpDate.ToString("yyyy-MM-01"))
                    Case PreNextTermDiv.TermOneYear
                        tmpDate = dtpStartDate.Value.AddYears(1)
                        EndDate = CDate(tmpDate.ToString("yyyy-01-01"))
                    Case Else
                        tmpDate = dtpStartDate.Value
                        EndDate = CDate(tmpDate.ToString("yyyy-MM-dd"))
                End Select
            End If

        Catch ex As Exception

            Throw New Exception("PriviNixDateTermPicker2:fnGetEndDate" & ex.Message & vbCrLf, ex)

        End Try

        ' Moves back 31 seconds from the next period's midnight, so the result falls late on the
        ' period's last day and can serve as an inclusive upper bound.
        Return EndDate.AddSeconds(-31)

    End Function

    '종료일자
    Public WriteOnly Property fnSetEndDate() As Date
        Set(ByVal Value As Date)
            blnisEvent = False
            dtpEndDate.Value = Value
            blnisEvent = blnLoadTF
        End Set
    End Property

    '기간변경에 따른 type변경
    Private Sub fnChangeViewTermButton()

        ' When range use is switched off, single-period mode is forced, and the toggle and end
        ' picker are hidden.
        If blnViewTermEnabledTF Then
            btnViewTermTF.Visible = True
            If blnViewTermTF Then
                dtpEndDate.Visible = True
            Else
                dtpEndDate.Visible = False
            End If
        Else
            btnViewTermTF.Visible = False
            dtpEndDate.Visible = False
            blnViewTermTF = False

        End If

        ' Syncs captions, button visibility and formats with the flags set above.
        fnViewTermStatusChange()
    End Sub

    'btn_ClickTerm
    Private Sub btnViewTermTF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewTermTF.Click
        If blnViewTermEnabledTF = False Then Exit Sub

        ' Switches between range mode and single-period mode.
        blnViewTermTF = Not blnViewTermTF

        fnViewTermStatusChange()

        ' Raised on every click that passes the guard. fnViewTermStatusChange may already have
        ' raised evDateValueChanged.
        RaiseEvent evViewStatusChanged(Me, New EventArgs())
    End Sub

    Private Sub fnViewTermStatusChange()
        If blnViewTermTF Then
            ' The caption names the mode the next click switches to: "Day" while in range mode and
            ' "Term" while in single mode.
            btnViewTermTF.Text = "Day"
            dtpEndDate.Visible = True

            btnPrev.Visible = False
            btnNext.Visible = False
            btnToday.Visible = False
        Else
            btnViewTermTF.Text = "Term"
            dtpEndDate.Visible = False


            btnPrev.Visible = True
            btnNext.Visible = True
            btnToday.Visible = True

        End If


        ' The start picker shows only the parts that define the period, for example year and month
        ' for month-based terms.
        Select Case PreNextTerm
            Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                dtpStartDate.CustomFormat = "yyyy-MM-dd"
            Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                dtpStartDate.CustomFormat = "yyyy-MM"
            Case PreNextTermDiv.TermOneYear
                dtpStartDate.CustomFormat = "yyyy"
            Case Else
                dtpStartDate.CustomFormat = "yyyy-MM-dd"
        End Select

        ' A custom format, when enabled, overrides the term-based one.
        If blnCustomFormatUseTF Then
            dtpStartDate.CustomFormat = strCusTomFormat
        End If


        ' The end picker shows the same format with a leading "~", so the two pickers read as a
        ' range.
        dtpEndDate.CustomFormat = "~" & dtpStartDate.CustomFormat

        ' Skipped before Load and while a guarded write is in progress.
        If Not blnisEvent Then Exit Sub

        RaiseEvent evDateValueChanged(Me, New EventArgs())

    End Sub

    'btn_ClickPrev
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Guard off, so the start picker's handler neither recomputes the end nor raises an event
        ' during the step.
        blnisEvent = False

        Select Case PreNextTerm
            Case PreNextTermDiv.TermOneDay
                ' Steps back one term, for example from month 5 to month 2 with TermThreeMonth.
                dtpStartDate.Value = dtpStartDate.Value.AddDays(-1)
            Case PreNextTermDiv.TermOneWeek
                dtpStartDate.Value = dtpStartDate.Value.AddDays(-7)
            Case PreNextTermDiv.TermOneMonth
                dtpStartDate.Value = dtpStartDate.Value.AddMonths(-1)
            Case PreNextTermDiv.TermThreeMonth
                dtpStartDate.Value = dtpStartDate.Value.AddMonths(-3)
            Case PreNextTermDiv.TermOneYear
                dtpStartDate.Value = dtpStartDate.Value.AddYears(-1)
            Case Else
                dtpStartDate.Value = dtpStartDate.Value.AddDays(-1)
        End Select

        ' In single mode the end picker mirrors the start. The handler's week and three-month
        ' offsets are skipped because the guard is off.
        If Not blnViewTermTF Then dtpEndDate.Value = dtpStartDate.Value

        blnisEvent = blnLoadTF
        ' Raised on every click whether or not calendar events are enabled, even before Load.
        RaiseEvent evDateValueChanged(Me, New EventArgs())
    End Sub

    'btn_ClickNext
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        blnisEvent = False

        Select Case PreNextTerm
            Case PreNextTermDiv.TermOneDay
                dtpStartDate.Value = dtpStartDate.Value.AddDays(1)
            Case PreNextTermDiv.TermOneWeek
                dtpStartDate.Value = dtpStartDate.Value.AddDays(7)
            Case PreNextTermDiv.TermOneMonth
                dtpStartDate.Value = dtpStartDate.Value.AddMonths(1)
            Case PreNextTermDiv.TermThreeMonth
                dtpStartDate.Value = dtpStartDate.Value.AddMonths(3)
            Case PreNextTermDiv.TermOneYear
                dtpStartDate.Value = dtpStartDate.Value.AddYears(1)
            Case Else
                dtpStartDate.Value = dtpStartDate.Value.AddDays(1)
        End Select

        If Not blnViewTermTF Then dtpEndDate.Value = dtpStartDate.Value

        blnisEvent = blnLoadTF
        RaiseEvent evDateValueChanged(Me, New EventArgs())
    End Sub

    'btn_Click
    Private Sub btnToday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToday.Click
        blnisEvent = False
        ' Now() includes the time of day; fnGetStartDate strips it later.
        dtpStartDate.Value = Now()

        If Not blnViewTermTF Then dtpEndDate.Value = dtpStartDate.Value


        blnisEvent = blnLoadTF

        RaiseEvent evDateValueChanged(Me, New EventArgs())
    End Sub

    '시작일자변경
    Private Sub dtpStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpStartDate.ValueChanged
        ' Returns at once when the code, not the user, changed the value.
        If Not blnisEvent Then Exit Sub

        '시작일 > 종료일 클대
        If dtpStartDate.Value > dtpEndDate.Value Then
            blnisEvent = False
            dtpEndDate.Value = dtpStartDate.Value
            blnisEvent = blnLoadTF
        End If

        If Not blnViewTermTF Then

            blnisEvent = False

            ' In single mode the end picker shows the last part of the period. With a week, the
            ' end is six days after the start; with three months, a start in month 5 shows "~"
            ' month 7.
            Select Case PreNextTerm
                Case PreNextTermDiv.TermOneDay
                    dtpEndDate.Value = dtpStartDate.Value
                Case PreNextTermDiv.TermOneWeek
                    dtpEndDate.Value = dtpStartDate.Value.AddDays(6)
                Case PreNextTermDiv.TermOneMonth
                    dtpEndDate.Value = dtpStartDate.Value
                Case PreNextTermDiv.TermThreeMonth
                    dtpEndDate.Value = dtpStartDate.Value.AddMonths(2)
                Case PreNextTermDiv.TermOneYear
                    dtpEndDate.Value = dtpStartDate.Value
            End Select


            blnisEvent = blnLoadTF
        End If

        '최대날자경과 확인  
        If Not MaxTermCheck() Then
            blnisEvent = False
            dtpEndDate.Value = dtpStartDate.Value.AddMonths(intMaxTerm)
            blnisEvent = blnLoadTF
        End If

        If blnCalendarEventTF Then
            RaiseEvent evDateValueChanged(Me, New EventArgs())
        End If
    End Sub

    '종료일자변경
    Private Sub dtpEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndDate.ValueChanged

        If Not blnisEvent Then Exit Sub

        '종료일 < 시작일 클대
        If dtpEndDate.Value < dtpStartDate.Value Then
            blnisEvent = False
            dtpStartDate.Value = dtpEndDate.Value
            blnisEvent = blnLoadTF
        End If


        '최대날자경과 확인  
        If Not MaxTermCheck() Then
            blnisEvent = False
            ' Clamps the start to intMaxTerm months before the end.
            dtpStartDate.Value = dtpEndDate.Value.AddMonths(intMaxTerm * -1)
            blnisEvent = blnLoadTF
        End If

        If blnCalendarEventTF Then
            RaiseEvent evDateValueChanged(Me, New EventArgs())
        End If
    End Sub

    '최대 기간 확인
    Private Function MaxTermCheck() As Boolean
        Dim blnUseTF As Boolean = True
        Dim cnt As Integer = 0

        If intMaxTerm > 0 Then
            ' DateDiff by month counts calendar month boundaries and ignores the day, so the last
            ' day of one month to the first of the next counts as 1. Abs makes the order of the
            ' pickers irrelevant.
            cnt = Math.Abs(DateDiff(DateInterval.Month, dtpStartDate.Value, dtpEndDate.Value))

            If cnt > intMaxTerm Then
                blnUseTF = False
            End If
        End If

        Return blnUseTF

    End Function

    '콤보박스에 이전다음 기준(초기기준)
    Public Shared Sub fnSetComboPreNextTerm(ByVal cboCombo As ComboBox)
        ' Shared helper that fills any combo box. The items are in the order day, month, week,
        ' year, three months, so a list index is not the enum value, and index 0 selects the day
        ' term.
        cboCombo.BeginUpdate()
        cboCombo.Items.Clear()
        cboCombo.Items.Add(New MyCode("하루", PreNextTermDiv.TermOneDay))
        cboCombo.Items.Add(New MyCode("한달", PreNextTermDiv.TermOneMonth))
        cboCombo.Items.Add(New MyCode("한주", PreNextTermDiv.TermOneWeek))
        cboCombo.Items.Add(New MyCode("1년", PreNextTermDiv.TermOneYear))
        cboCombo.Items.Add(New MyCode("3개월", PreNextTermDiv.TermThreeMonth))

        cboCombo.SelectedIndex = 0
        cboCombo.EndUpdate()
    End Sub

    ''' <summary>
    ''' One handler serves both pickers.
    ''' </summary>
    Private Sub dtpStartDate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpEndDate.KeyDown, dtpStartDate.KeyDown
        ' Passes the key on to the user control's own KeyDown, so its listeners also see keys
        ' pressed in the pickers.
        MyBase.OnKeyDown(e)

        If blnEnterToTabTF Then
            ' KeyData equals Keys.Enter only when no modifier key is held down.
            If e.KeyData = Keys.Enter Then
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
End Class
