Imports System.Reflection

''' <summary>
''' 컨트롤(VistaGrid, VistaList, 날짜 기간, 전화번호, 버튼, 체크/라디오 목록) 의 규칙
''' </summary>
Public Class ControlsTests
    ''' <summary>
    ''' Puts the control on a shown 700x500 form and pumps messages once, so that handles, layout
    ''' and binding exist before the test touches it. The caller owns the returned form and closes
    ''' it, usually through a Using block.
    ''' </summary>
    Private Shared Function fnHost(ByVal ctl As Control) As Form
        Dim frm As New Form With {.Size = New Size(700, 500)}
        frm.Controls.Add(ctl)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Lets tests raise protected or private handlers such as OnKeyDown or OnClickHide. The lookup
    ''' starts at the runtime type and climbs through base types, matching by name and argument
    ''' count only. When one level has overloads with the same count, the first one returned wins.
    ''' </summary>
    Private Shared Sub fnCall(ByVal target As Object, ByVal strMethod As String, ByVal ParamArray args As Object())
        Dim t As Type = target.GetType
        Dim mi As MethodInfo = Nothing
        ' DeclaredOnly is applied at each level, so the most derived declaration is found first.
        ' The loop ends when a match is found or when BaseType runs out above Object.
        While mi Is Nothing AndAlso t IsNot Nothing
            mi = t.GetMethods(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).FirstOrDefault(Function(m) m.Name = strMethod AndAlso m.GetParameters.Length = args.Length)
            t = t.BaseType
        End While
        ' If no level matched, mi is still Nothing and this line throws. An exception thrown by
        ' the invoked method arrives wrapped in a TargetInvocationException.
        mi.Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Format codes must reach DefaultCellStyle.Format: NUM_INT gives "N0" and NUM_Money gives
    ''' "C0", and the date column must not end up with the money format.
    ''' </summary>
    <Fact>
    Public Sub GridFormatsWholeNumbersAndDateTimesByTheirOwnFormat()
        Dim grid As New VistaGrid With {.Dock = DockStyle.Fill}
        Using frm = fnHost(grid)
            grid.fnColumnsAddTextBox("Amount", "금액", 80, , VistaGrid.Format.NUM_INT)
            grid.fnColumnsAddTextBox("RegDate", "등록일", 120, , VistaGrid.Format.DATE_yyyyMMddHHmmss)
            grid.fnColumnsAddTextBox("Price", "가격", 80, , VistaGrid.Format.NUM_Money)
            Dim dt As New DataTable
            dt.Columns.Add("Amount", GetType(Integer)) : dt.Columns.Add("RegDate", GetType(Date)) : dt.Columns.Add("Price", GetType(Decimal))
            dt.Rows.Add(1234567, New Date(2024, 5, 10, 13, 4, 5), 5000D)
            grid.DataSource = dt
            Assert.Equal("N0", grid.Columns("Amount").DefaultCellStyle.Format)
            Assert.Equal("C0", grid.Columns("Price").DefaultCellStyle.Format)
            Assert.NotEqual("C0", grid.Columns("RegDate").DefaultCellStyle.Format)
            ' Only the display is formatted. The cell keeps the raw Integer 1234567, not a grouped
            ' string.
            Assert.Equal(1234567, grid.Rows(0).Cells("Amount").Value)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The grid has a check column, a filter, and the new-row placeholder shown at the same time.
    ''' Binding and key handling must work with all three, and Space on a selected row with an empty
    ''' check cell must set it to True.
    ''' </summary>
    <Fact>
    Public Sub GridSpaceTogglesAnEmptyCheckCellAndFilterAcceptsTheNewRow()
        Dim grid As New VistaGrid With {.Dock = DockStyle.Fill, .AllowUserToAddRows = True}
        Using frm = fnHost(grid)
            grid.fnUseFilterTF = True
            grid.fnColumnsAddCheckBox("SelectTF", "선택")
            grid.fnColumnsAddTextBox("Name", "이름", 80, , , False)
            Dim dt As New DataTable
            dt.Columns.Add("SelectTF", GetType(Boolean)) : dt.Columns.Add("Name")
            dt.Rows.Add(DBNull.Value, "가")
            dt.Rows.Add(True, "나")
            grid.DataSource = dt
            Application.DoEvents()
            ' The check column was added first, so its index is 0.
            Assert.Equal(0, grid.fnCheckedIndex)
            grid.Rows(0).Cells(0).Value = DBNull.Value
            grid.ClearSelection()
            grid.Rows(0).Selected = True
            ' OnKeyDown is protected, so it is raised by reflection. The selected row's check cell
            ' holds DBNull at this point.
            fnCall(grid, "OnKeyDown", New KeyEventArgs(Keys.Space))
            Assert.Equal(True, grid.Rows(0).Cells(0).Value)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OneMouseClickOnTheNextButtonMovesOnePeriod()
        Dim picker As New PriviNixDateTermPicker
        Using frm = fnHost(picker)
            picker.fnSetPreNextTerm = PriviNixDateTermPicker.PreNextTermDiv.TermOneMonth
            picker.fnSetStartDate = New Date(2024, 1, 15)
            ' 코드로 정한 시작일은 뒤이어 기간이나 형식을 정해도 그대로다
            picker.fnSetCustomFormat = "yyyy-MM"
            ' The handler counts Click events. The press is simulated as mouse down, mouse up,
            ' then OnClick, and together they must raise exactly one Click.
            Dim btnNext = fnCtl(Of PriviNixButtonMini)(picker, "btnNext")
            Dim intClicks As Integer = 0
            AddHandler btnNext.Click, Sub(s, e) intClicks += 1
            Dim args As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
            fnCall(btnNext, "OnMouseDown", args)
            fnCall(btnNext, "OnMouseUp", args)
            fnCall(btnNext, "OnClick", CType(args, EventArgs))
            Assert.Equal(1, intClicks)
            ' With a one-month term, one step moves the start date from January 15 to February.
            Assert.Equal(2, picker.fnGetStartDate.Month)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ThreeMonthPeriodEndsTwoMonthsAfterItsStart()
        ' Both picker classes must follow the same period rule.
        For Each picker As Control In {New PriviNixDateTermPicker, CType(New PriviNixDateTermPicker2, Control)}
            Using frm = fnHost(picker)
                ' The property is set late-bound because the two picker types share no declared
                ' type that exposes it.
                CallByName(picker, "fnSetPreNextTerm", CallType.Let, 5)
                fnCtl(Of DateTimePicker)(picker, "dtpStartDate").Value = New Date(2024, 5, 10)
                ' Starting on 2024-05-10, the end is 2024-07-10, so the three months include the
                ' start month. Only the date part is compared.
                Assert.Equal(New Date(2024, 7, 10), fnCtl(Of DateTimePicker)(picker, "dtpEndDate").Value.Date)
                frm.Close()
            End Using
        Next
    End Sub

    <Fact>
    Public Sub HiddenMiddlePhoneShowsAgainAfterLeavingWithoutColourChange()
        Dim txt As New VistaPhone With {.fnSetHideMidTF = True, .fnSetBackColorChange = False}
        Using frm = fnHost(txt)
            ' Eleven digits are entered with the middle hidden and no background colour change on
            ' focus.
            txt.Text = "01012345678"
            Dim strShown = txt.Text
            fnCall(txt, "OnGotFocus", EventArgs.Empty)
            ' On focus the box is emptied rather than showing the masked text.
            Assert.Equal("", txt.Text)
            fnCall(txt, "OnLeave", EventArgs.Empty)
            ' After leaving, the same masked text returns. fnGetOnlyNumber still yields every
            ' digit, and that is the value the VistaPhone write-mode overload of
            ' fnSetTextFromDataRow sends as its parameter.
            Assert.Equal(strShown, txt.Text)
            Assert.Contains("****", txt.Text)
            Assert.Equal("01012345678", txt.fnGetOnlyNumber)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The first option's MyCode carries fewer values than the second. Searching for ("A", "2")
    ''' must pass over the shorter match and select only the longer one.
    ''' </summary>
    <Fact>
    Public Sub CheckAndRadioListsFindAnOptionAfterOneWithFewerCodes()
        Dim chk As New PriviNixCheckList
        Dim rdo As New PriviNixRadioList With {.Top = 100}
        Using frm = fnHost(chk)
            frm.Controls.Add(rdo)
            chk.fnAddCheckBox("짧은", New MyCode("짧은", "A"))
            chk.fnAddCheckBox("긴", New MyCode("긴", "A", "2"))
            rdo.fnAddRadio("짧은", New MyCode("짧은", "A"))
            rdo.fnAddRadio("긴", New MyCode("긴", "A", "2"))
            chk.fnSetCheck("A", "2")
            rdo.fnSetCode("A", "2")
            Dim chks = CalendarTests.fnAllControls(chk).OfType(Of CheckBox).ToList
            Dim rdos = CalendarTests.fnAllControls(rdo).OfType(Of RadioButton).ToList
            ' The expected arrays assume that the options are enumerated in the order they were
            ' added.
            Assert.Equal({False, True}, chks.Select(Function(c) c.Checked).ToArray)
            Assert.Equal({False, True}, rdos.Select(Function(c) c.Checked).ToArray)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' After the init button is clicked, ItemText must have width 100, QstText must stay visible,
    ''' and QstIdx must be hidden.
    ''' </summary>
    <Fact>
    Public Sub AllControlsGridInitHidesTheWidthZeroColumn()
        Using frm As New frm0AllControl
            frm.Show() : Application.DoEvents()
            fnClick(fnCtl(Of Control)(frm, "btnInitGrid"))
            Dim grid = fnCtl(Of VistaGrid)(frm, "dgvList")
            Assert.Equal(100, grid.Columns("ItemText").Width)
            Assert.True(grid.Columns("QstText").Visible)
            Assert.False(grid.Columns("QstIdx").Visible)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The check column sits at index 0 and Name at index 1, and every row starts unchecked. The
    ''' grid is hosted before it is bound. With no new-row placeholder, Rows holds only data rows.
    ''' The form is not returned, so callers reach it through FindForm and must close it.
    ''' </summary>
    Private Shared Function fnBoundGrid(ByVal blnFilter As Boolean, ByVal ParamArray names As String()) As VistaGrid
        Dim grid As New VistaGrid With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .fnUseFilterTF = blnFilter}
        grid.fnColumnsAddCheckBox("SelectTF", "선택")
        grid.fnColumnsAddTextBox("Name", "이름", 80)
        Dim dt As New DataTable
        dt.Columns.Add("SelectTF", GetType(Boolean)) : dt.Columns.Add("Name")
        For Each strName In names : dt.Rows.Add(False, strName) : Next
        fnHost(grid)
        grid.DataSource = dt
        Return grid
    End Function

    ''' <summary>
    ''' Returns the names of the visible rows in display order, so rows removed by the filter or by
    ''' hiding are left out.
    ''' </summary>
    Private Shared Function fnVisibleNames(ByVal grid As VistaGrid) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells("Name").Value)).ToArray
    End Function

    <Fact>
    Public Sub FilterAndHideHideTheBoundGridsCurrentRow()
        Dim grid = fnBoundGrid(True, "가", "나", "다")
        Using frm = grid.FindForm
            ' 필터에서 첫 줄 (바인딩의 현재 줄) 의 값을 끈다
            Dim filter As New frmVistaGridFilter(grid, 1, CType(fnField(grid, "dtColumnData"), DataTable))
            filter.Show() : Application.DoEvents()
            ' "가" is the first row, which is also the binding's current row.
            fnCtl(Of ListView)(filter, "lvList").Items.Cast(Of ListViewItem).First(Function(i) i.Text = "가").Checked = False
            fnCtl(Of Button)(filter, "btnOK").PerformClick()
            Assert.Equal({"나", "다"}, fnVisibleNames(grid))
            Assert.True(grid.fnUseFilterTF)
            ' 숨기기: 체크한 줄이 바인딩의 현재 줄이어도 숨는다
            Dim intPosition = grid.BindingContext(grid.DataSource).Position
            grid.Rows(intPosition).Cells(0).Value = True
            fnAnswerAll(Sub() fnCall(grid, "OnClickHide", Nothing, EventArgs.Empty), DialogResult.Yes)
            ' Of the two rows still visible after the filter, the checked one is hidden and one
            ' row remains.
            Assert.Equal(1, fnVisibleNames(grid).Length)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CheckColumnHeaderChecksEveryRowWithoutSorting()
        Dim grid = fnBoundGrid(False, "다", "가", "나")
        Using frm = grid.FindForm
            ' Column 0 with row index -1 is a click on the check column's header. It must check
            ' all rows and leave the order unchanged.
            fnCall(grid, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(0, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
            Application.DoEvents()
            Assert.Equal({"다", "가", "나"}, fnVisibleNames(grid))
            Assert.Equal(3, grid.fnCheckedCount)
            ' 정렬 전에 "가", 정렬 뒤에 "나" 의 체크를 풀면 선택은 "다" 하나가 남는다
            grid.Rows(1).Cells(0).Value = False
            ' The sort must keep each check attached to its own row. Trace: "다", "가", "나" are all
            ' checked. Unchecking row 1 clears "가". The ascending sort gives "가", "나", "다".
            ' Unchecking row 1 now clears "나", so only "다" stays checked, which gives a count of
            ' 1.
            grid.fnSortByColumnIndex(1, False, True)
            grid.Rows(1).Cells(0).Value = False
            Assert.Equal({"가", "나", "다"}, fnVisibleNames(grid))
            Assert.Equal(1, grid.fnCheckedCount)
            frm.Close()
        End Using
        ' 앞 열을 빼면 체크 열의 번호가 따라가고, 체크 열을 빼면 없어진다
        Using grid2 As New VistaGrid
            grid2.fnColumnsAddTextBox("Memo", "메모", 80)
            grid2.fnColumnsAddCheckBox("SelectTF", "선택")
            grid2.Columns.RemoveAt(0)
            Assert.Equal(0, grid2.fnCheckedIndex)
            grid2.Columns.RemoveAt(0)
            Assert.Equal(-1, grid2.fnCheckedIndex)
        End Using
    End Sub

    ''' <summary>
    ''' Builds an unhosted details list with checkboxes and one column titled "값". Each item's Tag
    ''' is a MyCode made from its own value.
    ''' </summary>
    Private Shared Function fnList(ByVal ParamArray values As String()) As VistaList
        Dim lv As New VistaList With {.Dock = DockStyle.Fill, .View = View.Details, .CheckBoxes = True}
        lv.Columns.Add("값", 100)
        For Each v In values
            lv.Items.Add(v).Tag = New MyCode(v, v)
        Next
        Return lv
    End Function

    <Fact>
    Public Sub HidingCheckedItemsHidesEveryOne()
        Dim lv = fnList("1", "2", "3", "4", "5", "6", "7")
        Using frm = fnHost(lv)
            ' Six of the seven items are checked. Every one of them must be hidden, not only some,
            ' and "7" must be left.
            For i As Integer = 0 To 5 : lv.Items(i).Checked = True : Next
            fnAnswerAll(Sub() fnCall(lv, "OnClickHide", Nothing, EventArgs.Empty), DialogResult.Yes)
            Assert.Equal({"7"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FilteredValuesCanBeShownAgainAfterABatchUpdate()
        Dim lv = fnList("1", "2", "3")
        lv.fnUseFilterTF = True
        Using frm = fnHost(lv)
            lv.BeginUpdate() : lv.EndUpdate()
            Dim dt = CType(fnField(lv, "dtColumnData"), DataTable)
            ' Filter values are keyed by (column index, value), so the value "2" of column 0 is
            ' found directly and marked hidden.
            dt.Rows.Find({0, "2"})("ViewTF") = False
            lv.fnSetFilter(0)
            Assert.Equal(2, lv.Items.Count)
            ' 목록을 다시 채워도 거른 열의 * 와 숨긴 값은 남아 다시 보이게 할 수 있다
            lv.BeginUpdate() : lv.EndUpdate()
            ' After the list is refilled, the header still carries "*" to mark the filtered
            ' column. The hidden value is also still stored, so turning ViewTF back on brings the
            ' item count back to 3.
            Assert.Equal("값*", lv.Columns(0).Text)
            dt.Rows.Find({0, "2"})("ViewTF") = True
            lv.fnSetFilter(0)
            Assert.Equal(3, lv.Items.Count)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FilterKeywordSearchKeepsEachValuesOwnCheck()
        Dim dt As New DataTable
        ' The columns and key (ColumnIndex, FiledText) follow the layout that the filter forms
        ' read. The column names are kept exactly as written.
        dt.Columns.Add("ColumnIndex", GetType(Integer)) : dt.Columns.Add("FiledText") : dt.Columns.Add("ViewTF", GetType(Boolean)) : dt.Columns.Add("Count", GetType(Integer))
        dt.PrimaryKey = {dt.Columns(0), dt.Columns(1)}
        dt.Rows.Add(0, "가나", False, 1) : dt.Rows.Add(0, "나다", True, 2) : dt.Rows.Add(0, "다라", True, 1) : dt.Rows.Add(0, "라마", True, 1)
        ' The same value table is given to both the list filter form and the grid filter form, and
        ' both must behave alike.
        For Each frm As Form In {CType(New frmVistaListFilter(fnList("가나"), 0, dt), Form), New frmVistaGridFilter(New VistaGrid, 0, dt)}
            frm.Show()
            Application.DoEvents()
            Dim lv = fnCtl(Of ListView)(frm, "lvList")
            Assert.Equal("(모두선택)", lv.Items(0).Text)
            ' "(모두선택)" starts unchecked because "가나" has ViewTF False.
            Assert.False(lv.Items(0).Checked)
            ' The keyword "다" keeps only the values that contain it, "나다" and "다라". Each keeps its
            ' own ViewTF of True.
            fnCall(frm, "fnUpdateList", "다")
            Assert.Equal({"나다:True", "다라:True"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.Checked).ToArray)
            ' 검색 결과에는 (모두선택) 이 없으므로 첫 값을 꺼도 그 값만 꺼진다
            lv.Items(0).Checked = False
            Assert.Equal({"나다:False", "다라:True"}, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.Checked).ToArray)
            frm.Close()
        Next
    End Sub

    <Fact>
    Public Sub SorterOrdersEqualValuesConsistently()
        ' The sorter must return 0 for an item compared with itself and for two items with equal
        ' text, regardless of their tags.
        Dim sorter As New ListViewColumnSorter With {.fnSortColumn = 0, .fnOrder = SortOrder.Ascending}
        Dim a As New ListViewItem("10") With {.Tag = New MyCode("a")}
        Dim b As New ListViewItem("10") With {.Tag = New MyCode("b")}
        Dim c As New ListViewItem("2024-01-01") With {.Tag = New MyCode("c")}
        Assert.Equal(0, sorter.Compare(a, a))
        Assert.Equal(0, sorter.Compare(a, b))
        Assert.Equal(0, sorter.Compare(c, c))
        ' "9" sorts before "10", so the text is compared as numbers. A plain string comparison
        ' would put "9" after "10".
        Assert.True(sorter.Compare(New ListViewItem("9") With {.Tag = New MyCode("d")}, a) < 0)
    End Sub
End Class
