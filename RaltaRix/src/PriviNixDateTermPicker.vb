' Provides a date-period picker made of a start and an end DateTimePicker, previous/next/today
' buttons and a toggle button that switches between single-period mode and range mode. In
' single-period mode only the start is shown and the end is derived from the chosen period; in
' range mode both dates are edited. Property setters and the toggle button call
' fnChangeViewTermButton, which sets visibility and then calls fnViewTermStatusChange to set
' display formats and possibly raise evDateValueChanged. Every programmatic date change clears
' blnisEvent first and then restores it to blnLoadTF, so the ValueChanged handlers skip their own
' adjustments and nothing fires before Load has run. Callers read the result through
' fnGetStartDate and fnGetEndDate, which round the picker values to the period's boundaries.
Imports System.ComponentModel

'-- 날자 범위 컨트롤 -----------------------------------------------------
<DefaultEvent("evDateValueChanged")> _
Public Class PriviNixDateTermPicker

    ''' <summary>
    ''' Period applied by the previous/next buttons and used to round the dates returned by
    ''' fnGetStartDate and fnGetEndDate.
    ''' </summary>
    Enum PreNextTermDiv
        TermOneDay = 1
        TermOneWeek = 2
        TermOneMonth = 3
        TermOneYear = 4
        TermThreeMonth = 5

        ''' <summary>
        ''' Term has the same value as TermOneDay, so every Select Case in this class treats it as
        ''' one day; the Case Else branches are reached only by values outside 1 to 5.
        ''' </summary>
        Term = 1
    End Enum


    ''' <summary>
    ''' Forced to False by fnChangeViewTermButton when blnViewTermEnabledTF is False, so range mode
    ''' needs both flags to be True.
    ''' </summary>
    Dim blnViewTermTF As Boolean = False            ' 기간표기 -True : (시작날짜 ~ 종료날짜 표기 )  -False : (종료날짜부분 감춤 )
    Dim blnViewTermEnabledTF As Boolean = True      ' 기간콘트롤 사용 가능 유무 
    ''' <summary>
    ''' When True, edits made directly in either picker raise evDateValueChanged; button clicks
    ''' raise it regardless of this flag.
    ''' </summary>
    Dim blnCalendarEventTF As Boolean = False
    Dim PreNextTerm As PreNextTermDiv = PreNextTermDiv.TermOneMonth '이전 /다음버튼을 클리시 추가 되는 기간 (기본 한달단위)
    ''' <summary>
    ''' Compared with a calendar-month difference in MaxTermCheck; any value of 0 or below turns the
    ''' check off.
    ''' </summary>
    Dim intMaxTerm As Integer = 36    ' 최대 사용기간 ( ' 0 = 무제한 사용 )
    ''' <summary>
    ''' Gate for the ValueChanged handlers and for the event in fnViewTermStatusChange. Code that
    ''' sets a picker value clears it and then restores it to blnLoadTF, so it stays False until
    ''' Load.
    ''' </summary>
    Dim blnisEvent As Boolean = False
    ''' <summary>
    ''' Set by the first Load only; later Load events do nothing.
    ''' </summary>
    Dim blnLoadTF As Boolean = False
    Private blnCustomFormatUseTF As Boolean = False '사용자 타입으로 날자 타입 변경 사용
    Dim strCusTomFormat As String '사용자 타입 으로 날자 타입 변경 설정값
    Private blnEnterToTabTF As Boolean = False

    Private Sub PriviNixDateTermPicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If blnLoadTF = False Then
            ' Applies visibility and formats for the properties set before Load, while events are
            ' still suppressed, and only then enables events.
            Call fnChangeViewTermButton()
            blnLoadTF = True
            blnisEvent = blnLoadTF
            ' Read after fnChangeViewTermButton has run, so this holds the format picked for the
            ' current period, unless a format was set before Load.
            If strCusTomFormat Is Nothing Then strCusTomFormat = dtpStartDate.CustomFormat
        End If
    End Sub


#Region " Env "


    ' 엔터키 입력 TAB 함수변환
    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal Value As Boolean)
            blnEnterToTabTF = Value
        End Set
    End Property

    ' 사용자 타입으로 날자 타입 변경 사용 
    Public Property fnSetCustomFormatUseTF() As Boolean
        Get
            Return blnCustomFormatUseTF
        End Get
        Set(ByVal Value As Boolean)
            blnCustomFormatUseTF = Value
            ' Reapplies formats at once; the custom format replaces the period format only while
            ' this is True.
            Call fnChangeViewTermButton()
        End Set
    End Property

    ' 사용자 설정 날자 포멧 
    Public Property fnSetCustomFormat() As String
        Get
            Return strCusTomFormat
        End Get
        Set(ByVal Value As String)
            strCusTomFormat = Value
            ' Setting the format while use is off stores it without changing the display.
            Call fnChangeViewTermButton()
        End Set
    End Property
#End Region

#Region " 기간 표시방법 변경 "

    ' 기간표기 {True : (시작날짜 ~ 종료날짜 표기 ) , False : (종료날짜부분 감춤 )}
    Public Property fnSetViewDefaultTerm() As Boolean
        Get
            Return blnViewTermTF
        End Get
        Set(ByVal Value As Boolean)
            blnViewTermTF = Value
            ' Switching range mode off here also copies the end date into the start; see
            ' fnViewTermStatusChange.
            Call fnChangeViewTermButton()

        End Set
    End Property

    ' 날짜 변경후 페인 해주는 이벤드 사용 {Date_ValueChange 생성 기능 enabled }
    Public Property fnSetCalendarEnentEnabled() As Boolean
        Get
            Return blnCalendarEventTF
        End Get
        Set(ByVal Value As Boolean)
            ' Stored only; it is read the next time a picker value changes.
            blnCalendarEventTF = Value

        End Set
    End Property

    '기간표시 & 변경 모드
    Public Property fnSetViewTermEnabled() As Boolean
        Get
            Return blnViewTermEnabledTF
        End Get
        Set(ByVal Value As Boolean)
            blnViewTermEnabledTF = Value
            ' Turning this off also forces single mode and hides the toggle button.
            Call fnChangeViewTermButton()

        End Set
    End Property

    ' 최대 사용기간 ( ' 0 = 무제한 사용 )
    Public Property fnSetMaxTerm() As Integer
        Get
            Return intMaxTerm
        End Get
        Set(ByVal Value As Integer)
            ' Not checked against the current dates; the limit applies at the next picker change.
            intMaxTerm = Value

        End Set
    End Property

    ' 이전 /다음버튼을 클리시 추가 되는 기간
    Public Property fnSetPreNextTerm() As PreNextTermDiv
        Get
            Return PreNextTerm
        End Get
        Set(ByVal Value As PreNextTermDiv)
            PreNextTerm = Value
            ' Reformats the pickers for the new period; fnGetStartDate and fnGetEndDate round by
            ' it from now on.
            Call fnChangeViewTermButton()

        End Set
    End Property

#End Region


#Region " 날짜 내장함수 "


    ' 시작 날짜를 가저온다. (사용자타입설정에 따라 변환됨 )
    Public Function fnGetStartDate() As Date
        ' Rounds the start down to the first day of the period. A start on the 15th reads as the
        ' 1st of that month for month or three-month periods, and as 1 January for a year. The
        ' time of day is dropped in every case, and the rounding depends only on PreNextTerm, not
        ' on the display format.
        Dim TempY As Date = Now
        Try
            Select Case PreNextTerm
                Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                    TempY = CDate(dtpStartDate.Value.ToString("yyyy-MM-dd"))
                Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                    TempY = CDate(dtpStartDate.Value.ToString("yyyy-MM-01"))
                Case PreNextTermDiv.TermOneYear
                    TempY = CDate(dtpStartDate.Value.ToString("yyyy-01-01"))
                Case Else
                    TempY = CDate(dtpStartDate.Value.ToString("yyyy-MM-dd"))
            End Select
        Catch ex As Exception
            ' Wraps any parse failure with the method name, keeping the original exception as the
            ' inner exception.
            Throw New Exception("PriviNixDateTermPicker:fnGetStartDate:0" + ex.Message + vbCrLf, ex)
        End Try
        Return TempY
    End Function

    ' 시작 날짜를 설정한다.
    Public WriteOnly Property fnSetStartDate() As Date
        Set(ByVal Value As Date)
            ' Suppresses dtpStartDate_ValueChanged, so the end date is not re-derived or clamped
            ' and no event is raised.
            blnisEvent = False
            dtpStartDate.Value = Value
            blnisEvent = blnLoadTF
        End Set
    End Property

    ' 종료 날짜를 가저온다. (사용자타입 함수에 따라 변환됨+1day )
    Public Function fnGetEndDate() As Date
        ' Returns the first moment after the period minus 31 seconds, so callers get an end that
        ' falls late on the period's last day.
        Dim TempY As Date = Now
        Dim tmpToDate As Date
        Try
            ' In range mode the end picker is advanced one unit and rounded; in single mode the
            ' start picker is advanced by the full period.
            If blnViewTermTF = True Then
                ' 즉시 변환 X - 사용자 지정 Format에 각각의 정확한 날짜를 표기 - 체크해줌 
                Select Case PreNextTerm
                    Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                        ' Range mode adds one day for a week period as well, since the end picker
                        ' already holds the last day chosen.
                        tmpToDate = dtpEndDate.Value.AddDays(1)
                        TempY = CDate(tmpToDate.ToString("yyyy-MM-dd"))
                    Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                        tmpToDate = dtpEndDate.Value.AddMonths(1)
                        TempY = CDate(tmpToDate.ToString("yyyy-MM-01"))
                    Case PreNextTermDiv.TermOneYear
                        tmpToDate = dtpEndDate.Value.AddYears(1)
                        TempY = CDate(tmpToDate.ToString("yyyy-01-01"))
                    Case Else
                        tmpToDate = dtpEndDate.Value
                        TempY = CDate(tmpToDate.ToString("yyyy-MM-dd"))
                End Select
            Else

                ' 즉시 변환
                Select Case PreNextTerm
                    Case PreNextTermDiv.TermOneDay
                        tmpToDate = dtpStartDate.Value.AddDays(1)
                        TempY = CDate(tmpToDate.ToString("yyyy-MM-dd"))
                    Case PreNextTermDiv.TermOneWeek
                        ' Single mode example: a start on the 10th with a week period gives the
                        ' 17th at midnight, which is returned as 23:59:29 on the 16th.
                        tmpToDate = dtpStartDate.Value.AddDays(7)
                        TempY = CDate(tmpToDate.ToString("yyyy-MM-dd"))
                    Case PreNextTermDiv.TermOneMonth
                        tmpToDate = dtpStartDate.Value.AddMonths(1)
                        TempY = CDate(tmpToDate.ToString("yyyy-MM-01"))
                    Case PreNextTermDiv.TermThreeMonth
                        ' A start in the first month gives the 1st of the fourth month, so three
                        ' whole months are covered.
                        tmpToDate = dtpStartDate.Value.AddMonths(3)
                        TempY = CDate(tmpToDate.ToString("yyyy-MM-01"))
                    Case PreNextTermDiv.TermOneYear
                        tmpToDate = dtpStartDate.Value.AddYears(1)
                        TempY = CDate(tmpToDate.ToString("yyyy-01-01"))
                    Case Else
                        tmpToDate = dtpStartDate.Value
                        TempY = CDate(tmpToDate.ToString("yyyy-MM-dd"))
                End Select
            End If
        Catch ex As Exception
            Throw New Exception("PriviNixDateTermPicker:fnGetEndDate:0" + ex.Message + vbCrLf, ex)
        End Try
        ' Example: month period with a start on the 15th of a 31-day month. AddMonths(1) and
        ' formatting give the 1st of the next month, and subtracting 31 seconds gives 23:59:29 on
        ' the 31st.
        Return TempY.AddSeconds(-31)

    End Function

    ' 종료 날짜를 설정한다.
    Public WriteOnly Property fnSetEndDate() As Date
        Set(ByVal Value As Date)
            ' As in fnSetStartDate, the handlers are bypassed, so neither the start nor the
            ' maximum term is adjusted.
            blnisEvent = False
            dtpEndDate.Value = Value
            blnisEvent = blnLoadTF
        End Set
    End Property

    ' 종료 날짜를 (해달 월말)로 설정한다.
    Public WriteOnly Property fnSetMonthEnd() As Date
        Set(ByVal Value As Date)
            blnisEvent = False
            ' Goes to the 1st of the following month and steps back one day, giving the last day
            ' of Value's month at midnight, whatever the month's length.
            dtpEndDate.Value = CDate(Value.AddMonths(1).ToString("yyyy-MM-01")).AddDays(-1)
            blnisEvent = blnLoadTF
        End Set
    End Property

    ' 시작 날짜를 (해달 월초)로 설정한다.
    Public WriteOnly Property fnSetMonthStart() As Date
        Set(ByVal Value As Date)
            blnisEvent = False
            ' Drops the day and the time, keeping the year and month of Value.
            dtpStartDate.Value = CDate(Value.ToString("yyyy-MM-01"))
            blnisEvent = blnLoadTF
        End Set
    End Property


#End Region


#Region " 이전/다음 위치 변경 (사용자조작)"


    'View 관련 컨드롤 표시/비표시
    Private Sub fnChangeViewTermButton()
        ' Hides the toggle button when range use is disabled and forces single mode, then applies
        ' formats and state.
        If blnViewTermEnabledTF = True Then
            btnViewTermTF.Visible = True

            If blnViewTermTF = True Then
                dtpEndDate.Visible = True
            Else
                dtpEndDate.Visible = False
            End If
        Else
            btnViewTermTF.Visible = False
            dtpEndDate.Visible = False
            blnViewTermTF = False
        End If
        Call fnViewTermStatusChange()
    End Sub

    ' 종료 기간 표시 유무 표시 변환 버튼 이벤트
    Private Sub btnViewTermTF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewTermTF.Click
        ' 기간 표시 비활성화
        If blnViewTermEnabledTF = False Then Return

        blnViewTermTF = Not (blnViewTermTF)
        RaiseEvent evViewStatusChanged(Me, New EventArgs)
        Call fnViewTermStatusChange()
    End Sub

    Private Sub fnViewTermStatusChange()
        If blnViewTermTF = True Then
            ' The button type doubles as a record of the last applied mode, and the Else branch
            ' reads it.
            btnViewTermTF.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeTermMonth
            dtpEndDate.Visible = True
            btnPrev.Visible = False
            btnNext.Visible = False
            btnToday.Visible = False

        Else
            ' Leaving range mode (the button still shows it) copies the end date into the start.
            ' Once loaded, this runs dtpStartDate_ValueChanged, which recomputes the end for the
            ' period. Already in single mode, the start is kept.
            If btnViewTermTF.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeTermMonth Then dtpStartDate.Value = dtpEndDate.Value
            ' Marks single mode, so later calls do not copy the end date into the start again.
            btnViewTermTF.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeTerm

            dtpEndDate.Visible = False
            btnPrev.Visible = True
            btnNext.Visible = True
            btnToday.Visible = True

        End If


        ' The period format is set first; a custom format, when enabled, overrides it below.
        Select Case PreNextTerm
            Case PreNextTermDiv.TermOneDay, PreNextTermDiv.TermOneWeek
                dtpStartDate.CustomFormat = "yyyy-MM-dd"
            Case PreNextTermDiv.TermOneMonth, PreNextTermDiv.TermThreeMonth
                dtpStartDate.CustomFormat = "yyyy년 MM월"
            Case PreNextTermDiv.TermOneYear
                dtpStartDate.CustomFormat = "yyyy년"
            Case Else
                dtpStartDate.CustomFormat = "yyyy-MM-dd"
        End Select


        If blnCustomFormatUseTF Then
            dtpStartDate.CustomFormat = strCusTomFormat
        End If

        ' The end picker always shows the start picker's format with a leading tilde.
        dtpEndDate.CustomFormat = "~" + dtpStartDate.CustomFormat

        ' Before Load, and while a caller has suppressed events, the format change raises no
        ' event.
        If blnisEvent = False Then Return
        RaiseEvent evDateValueChanged(Me, New EventArgs)
    End Sub

#End Region


#Region " 이전버튼 사용 "

    ' 이전 일자 클릭
    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click

        ' Suppressed so dtpStartDate_ValueChanged does not re-derive the end or apply the maximum
        ' term during the step.
        blnisEvent = False

        Select Case PreNextTerm
            Case PreNextTermDiv.TermOneDay
                ' AddMonths and AddYears clamp to the month's last day, so stepping from the 31st
                ' can land on the 30th or 28th and stay there on later steps.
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

        If blnViewTermTF = False Then
            ' In single mode the end simply follows the start; fnGetEndDate ignores the end picker
            ' in that mode anyway.
            dtpEndDate.Value = dtpStartDate.Value
        End If

        blnisEvent = blnLoadTF

        ' Raised on every click, independent of blnCalendarEventTF.
        RaiseEvent evDateValueChanged(Me, New EventArgs)
    End Sub

#End Region

#Region " 다음버튼 사용 "

    ' 다음 일자 클릭
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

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

        If blnViewTermTF = False Then
            dtpEndDate.Value = dtpStartDate.Value
        End If

        blnisEvent = blnLoadTF
        ' Follows the same order as btnPrev_Click: move the start, sync the end in single mode,
        ' restore events, then notify.
        RaiseEvent evDateValueChanged(Me, New EventArgs)

    End Sub
   
#End Region

#Region " 오늘버튼 사용 "

    ' 오늘 일자 
    Private Sub btnToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnToday.Click

        blnisEvent = False
        ' Now carries the current time; fnGetStartDate and fnGetEndDate drop it when rounding.
        dtpStartDate.Value = Now

        If blnViewTermTF = False Then
            dtpEndDate.Value = dtpStartDate.Value
        End If

        blnisEvent = blnLoadTF
        RaiseEvent evDateValueChanged(Me, New EventArgs)

    End Sub

#End Region

#Region " 날자변경 & 최대 기간 검사 "

    'Start Date 가 변경되었을때 
    Private Sub dtpStartDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStartDate.ValueChanged

        ' Skips changes made by code in this class while events are suppressed, and every change
        ' made before Load.
        If blnisEvent = False Then Return

        ' 시작일이 종료일보다 크면 종료일을 모두 시작일로 맞춤 
        If dtpStartDate.Value > dtpEndDate.Value Then
            ' Pushes the end forward so the range never becomes reversed.
            blnisEvent = False
            dtpEndDate.Value = dtpStartDate.Value
            blnisEvent = blnLoadTF
        End If

        ' 시작날자에 기간에 따른 종료날자 즉시 변환
        If blnViewTermTF = False Then

            blnisEvent = False

            ' These are display values only. For a week the end is the start plus 6 days, for
            ' three months the start plus 2 months, and for one day, a month or a year it equals
            ' the start.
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

        ' 시작- 마지막 날짜가 최대 사용기간을 경과했는지 체크
        If MaxTermCheck() = False Then
            blnisEvent = False
            ' Pulls the end back so that the month difference from the start equals intMaxTerm.
            dtpEndDate.Value = dtpStartDate.Value.AddMonths(intMaxTerm)
            blnisEvent = blnLoadTF
        End If

        ' Raised only when calendar events are on, and only after all adjustments are done.
        If blnCalendarEventTF = True Then
            RaiseEvent evDateValueChanged(Me, New EventArgs)
        End If

    End Sub

    ' EndDate가 변경 되었을때 
    Private Sub dtpEndDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpEndDate.ValueChanged

        If blnisEvent = False Then Return

        ' Mirrors the start handler: the start moves back when the end goes before it, and the
        ' start, not the end, is moved to enforce the limit.
        If dtpEndDate.Value < dtpStartDate.Value Then
            blnisEvent = False
            dtpStartDate.Value = dtpEndDate.Value
            blnisEvent = blnLoadTF
        End If

        ' 시작- 마지막 날짜가 최대 사용기간을 경과했는지 체크 
        If MaxTermCheck() = False Then
            blnisEvent = False
            dtpStartDate.Value = dtpEndDate.Value.AddMonths(intMaxTerm * -1)
            blnisEvent = blnLoadTF
        End If

        If blnCalendarEventTF = True Then
            RaiseEvent evDateValueChanged(Me, New EventArgs)
        End If

    End Sub

    '최대 사용기간 체크 (True : 최대 기간 이내, False : 최대 기간 초과) 
    Private Function MaxTermCheck() As Boolean
        Dim tmpInt As Integer
        Dim rtnTF As Boolean = True
        tmpInt = 0

        If intMaxTerm > 0 Then

            ' DateDiff with Month counts the calendar month boundaries crossed, not elapsed time.
            ' The 31st of one month to the 1st of the next counts as 1, and Abs covers a reversed
            ' range.
            tmpInt = Math.Abs(DateDiff(DateInterval.Month, dtpStartDate.Value, dtpEndDate.Value))

            If tmpInt > intMaxTerm Then
                rtnTF = False
            End If
        End If
        Return rtnTF
    End Function

#End Region

#Region " 콤보박스에 기간 Enum 쉽게 넣기 "

    '콤보박스에 기간 Enum 쉽게 넣기 (콤보박스)
    Public Shared Sub fnSetComboPreNextTerm(ByVal cboCombo As ComboBox)

        ' Each item is built from a Korean label and a period value. The list order differs from
        ' the enum order, and index 0, one day, is selected.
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

#End Region

#Region " //엔터 키을  Tab키로 변환 "

    ''' <summary>
    ''' Shared by both pickers. The base handler runs first so the control's own KeyDown subscribers
    ''' see the key, and only a bare Enter with no modifier is turned into Tab.
    ''' </summary>
    Private Sub dtpStartDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpStartDate.KeyDown, dtpEndDate.KeyDown
        MyBase.OnKeyDown(e)
        If blnEnterToTabTF = True Then
            If e.KeyData = Keys.Enter Then
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Raised after button clicks, after direct picker edits when blnCalendarEventTF is True, and
    ''' after format or mode changes once loaded.
    ''' </summary>
    Public Event evDateValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised only by the toggle button, before the new mode's layout is applied.
    ''' </summary>
    Public Event evViewStatusChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Class
