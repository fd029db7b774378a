''' <summary>
''' Shows a PriviNixCalendar on a real form and clicks day labels found by walking the control tree.
''' It checks that evCellClick reports the clicked date with the calendar as sender, and that only
''' the last clicked day keeps the Silver back colour. fnAllControls is shared: ControlsTests also
''' uses it to reach nested check boxes and radio buttons.
''' </summary>
Public Class CalendarTests
    <Fact>
    Public Sub ClickOnADaySelectsItAndRaisesEvCellClick()
        Using frm As New Form With {.Size = New Size(800, 600)}
            Dim cal As New PriviNixCalendar With {.Dock = DockStyle.Fill}
            frm.Controls.Add(cal)
            frm.Show()
            Application.DoEvents()
            cal.fnSetDate = New Date(2026, 3, 10)
            Dim clicked As Date = Date.MinValue
            Dim clickSender As Object = Nothing
            AddHandler cal.evCellClick, Sub(s, e, d)
                                            clicked = d
                                            clickSender = s
                                        End Sub
            ' Cells whose fnGetDay is 0 are dropped, so 15 and 16 each pick a single cell of the
            ' month.
            Dim days = fnAllControls(cal).OfType(Of PriviNixCalendarDay).Where(Function(c) c.fnGetDay > 0).ToList
            Dim day15 = days.First(Function(c) c.fnGetDay = 15)
            Dim day16 = days.First(Function(c) c.fnGetDay = 16)
            fnClick(CType(fnField(day15, "lblDays"), Control))
            Assert.Equal(day15.fnGetDate, clicked)
            Assert.Same(cal, clickSender)
            Assert.Equal(Color.Silver, day15.BackColor)
            fnClick(CType(fnField(day16, "lblDays"), Control))
            Assert.Equal(Color.Silver, day16.BackColor)
            Assert.NotEqual(Color.Silver, day15.BackColor)
            frm.Close()
        End Using
    End Sub

    Public Shared Function fnAllControls(ByVal parent As Control) As IEnumerable(Of Control)
        ' Depth first: each child is yielded before its own descendants, so every nested control
        ' comes out once, in Controls order.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) (New Control() {c}).Concat(fnAllControls(c)))
    End Function
End Class
