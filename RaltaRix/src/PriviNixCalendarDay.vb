' Shows one calendar day as a cell with a day number, a holiday caption and a panel of item
' controls, and passes clicks on them to the host as events that carry the cell's date. The host
' calls fnSetDay to bind a date, which colors the number and highlights the cell if it is today.
' fnItemAdd and fnItemClear fill and empty the item panel. Each new item gets the image list and
' item menu that were set before it was created, and item double-clicks are raised again from this
' cell.
Imports System.Drawing
Imports System.Windows.Forms


<System.ComponentModel.DefaultEvent("evCellClick")> Public Class PriviNixCalendarDay

    Dim ImgIcon As ImageList
    Dim dtCurrDate As Date
    Dim dtToday As Date = Now
    ''' <summary>
    ''' Day of the month set by fnSetDay. It stays 0 until then, so fnGetDay returns 0 and the today
    ''' test in fnSetUnSelectedDay cannot match.
    ''' </summary>
    Dim intSelDay As Integer = 0
    ''' <summary>
    ''' Menu handed to each item as it is created. It is separate from the cell's own
    ''' ContextMenuStrip, which fnPopMenuCell exposes.
    ''' </summary>
    Private WithEvents PopMenuCellItem As ContextMenuStrip

    Public Event evCellClick As evCellClickEventHandler
    Public Event evCellDoubleClick As evCellDoubleClickEventHandler
    Public Event evCellMouseEnter As evCellMouseEnterEventHandler
    Public Event evItemDoubleClick As evItemDoubleClickEventHandler


    Public Delegate Sub evCellClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtSelectDate As Date)
    Public Delegate Sub evCellDoubleClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtSelectDate As Date)
    Public Delegate Sub evCellMouseEnterEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal dtSelectDate As Date)
    Public Delegate Sub evItemDoubleClickEventHandler(ByVal sender As Object, ByVal ItemDiv As String, ByVal ItemIdx As Integer)


    Private Sub ucCalendarCell_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        fnInitControl()
    End Sub
    Public Property fnPopMenuCell() As ContextMenuStrip
        Get
            Return Me.ContextMenuStrip
        End Get
        Set(ByVal Value As ContextMenuStrip)
            Me.ContextMenuStrip = Value
        End Set
    End Property
    Public Property fnPopMenuCellitem() As ContextMenuStrip
        Get
            Return PopMenuCellItem
        End Get
        Set(ByVal Value As ContextMenuStrip)
            PopMenuCellItem = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs on Load and returns the cell to a blank state. Any exception is ignored.
    ''' </summary>
    Public Sub fnInitControl()
        Try
            fnItemClear()
            dtCurrDate = Now
            intSelDay = 0
            lblDays.Text = ""
            lblHoliday.Text = ""
            Me.BackColor = Color.WhiteSmoke
        Catch ex As Exception

        End Try
    End Sub
    Public WriteOnly Property fnSetImageList() As ImageList
        Set(ByVal Value As ImageList)
            ImgIcon = Value
        End Set
    End Property
    Public Sub fnSetSelectedDay()
        Me.BackColor = System.Drawing.Color.Silver
    End Sub
    Public Sub fnSetUnSelectedDay()
        ' Remove(7) keeps the first seven characters of each short date string, which covers year
        ' and month when the format starts like yyyy-MM. Matching those plus the day number marks
        ' the cell for today.
        If dtCurrDate.ToShortDateString.Remove(7) = Now.ToShortDateString.Remove(7) AndAlso intSelDay = Now.Day Then
            Me.BackColor = System.Drawing.Color.Moccasin
        Else
            Me.BackColor = System.Drawing.Color.WhiteSmoke
        End If
    End Sub
    Public Sub fnItemAdd(ByVal ItemDiv As String, ByVal Idx As Integer, ByVal ItemName As String, ByVal ItemToolTip As String, ByVal ImageIndex As Integer, ByVal ItemColor As Color)
        Try
            ' Items copy the image list and item menu held at this moment, so set fnSetImageList
            ' and fnPopMenuCellitem before adding items. Any exception here is swallowed.
            Dim objItem As New PriviNixCalendarDayItem(ItemDiv, Idx, ImageIndex, ItemName, ItemColor)
            objItem.Parent = pnlItems
            objItem.fnSetImageList = ImgIcon
            objItem.fnSetToolTip = ItemToolTip
            objItem.fnPopMenuCellitem = fnPopMenuCellitem
            objItem.BringToFront()
            AddHandler objItem.evItemDoubleClick, AddressOf InItemDoubleClick
        Catch ex As Exception

        Finally

        End Try
    End Sub
    Public Sub fnItemClear()
        Dim oControl, oSubControl As Object
        Dim intCount As Integer = 0
        Try


            ' Disposing a control removes it from pnlItems.Controls while that collection is being
            ' walked, so one pass can skip items. The second pass counts what is left, and the
            ' loop repeats until none remain.
            Do
                intCount = 0
                For Each oControl In pnlItems.Controls
                    ' Items are matched by type name and disposed through a late-bound call on
                    ' Object.
                    If oControl.GetType.Name = "PriviNixCalendarDayItem" Then
                        oControl.dispose()
                    End If
                Next
                For Each oSubControl In pnlItems.Controls
                    If oSubControl.GetType.Name = "PriviNixCalendarDayItem" Then
                        intCount = intCount + 1
                    End If
                Next
            Loop Until intCount = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Function fnGetDay() As Integer
        Return intSelDay
    End Function
    Public Function fnGetDate() As Date
        Return dtCurrDate.Date
    End Function
    Public Sub fnSetDay(ByVal InCurrDate As Date, ByVal Days As Integer, ByVal Holiday As String, ByVal HColor As Color)
        Try


            dtCurrDate = InCurrDate
            intSelDay = Days
            lblDays.Text = intSelDay.ToString

            ' Color equality also compares names, so only the named Black or Gray select a weekday
            ' scheme. An equal ARGB value falls to Case Else and is used as it is. For example,
            ' Black on a Sunday gives red, and Gray on a Saturday gives sky blue.
            Select Case HColor
                Case Color.Black
                    ' If Days lies outside the month, New Date throws and the empty Catch skips
                    ' every later step. The new number stays shown, but Tag, caption and
                    ' background are left unchanged.
                    Select Case New Date(dtCurrDate.Year, dtCurrDate.Month, Days).DayOfWeek
                        Case DayOfWeek.Sunday
                            lblDays.ForeColor = Color.Red
                        Case DayOfWeek.Saturday
                            lblDays.ForeColor = Color.Blue
                        Case Else
                            lblDays.ForeColor = Color.Black
                    End Select
                Case Color.Gray
                    Select Case New Date(dtCurrDate.Year, dtCurrDate.Month, Days).DayOfWeek
                        Case DayOfWeek.Sunday
                            lblDays.ForeColor = Color.Pink
                        Case DayOfWeek.Saturday
                            lblDays.ForeColor = Color.SkyBlue
                        Case Else
                            lblDays.ForeColor = Color.Gray
                    End Select
                Case Else
                    lblDays.ForeColor = HColor
            End Select


            ' Tag holds the date rebuilt from Days, while the events pass dtCurrDate exactly as it
            ' was given to fnSetDay.
            Me.Tag = New Date(dtCurrDate.Year, dtCurrDate.Month, Days)

            lblHoliday.Text = Holiday
            lblHoliday.ForeColor = HColor
            fnSetUnSelectedDay()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Both labels share this handler, so clicking the number or the caption reports the same date.
    ''' </summary>
    Private Sub lblHoliday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHoliday.Click, lblDays.Click
        RaiseEvent evCellClick(Me, e, dtCurrDate)
    End Sub

    Private Sub pnlItems_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlItems.MouseEnter
        RaiseEvent evCellMouseEnter(Me, e, dtCurrDate)
    End Sub

    Private Sub lblDays_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblHoliday.DoubleClick, lblDays.DoubleClick
        RaiseEvent evCellDoubleClick(Me, e, dtCurrDate)
    End Sub

    ''' <summary>
    ''' Puts this cell in place of the item as sender, so handlers can read the date through
    ''' fnGetDate.
    ''' </summary>
    Private Sub InItemDoubleClick(ByVal sender As Object, ByVal ItemDiv As String, ByVal ItemIdx As Integer)
        RaiseEvent evItemDoubleClick(Me, ItemDiv, ItemIdx)
    End Sub


End Class
