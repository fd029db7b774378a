' Extends DataGridView with a single tracked checkbox column, value rewriting and coloring of
' bound rows, a per-column value filter, multi-level merged column headers, row numbers,
' Enter-as-Tab and column widths saved to an XML file. Setting DataSource rewrites tagged columns
' in place, resets every check, clears the checked set, reapplies cell colors and rebuilds the
' filter table. htCheckItem holds checked rows keyed by row index; OnCellValueChanged keeps it in
' step with the check cells and OnSorted rebuilds it after rows reorder. With filtering on,
' fnSetFilterData counts the distinct visible values of each column into dtColumnData,
' frmVistaGridFilter is opened from a header click with that table, and fnSetFilter hides or shows
' rows by the table's ViewTF flags. Column widths are read when the handle is created and written
' back on each width change.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Security.Permissions
Imports System.ComponentModel
Imports System.IO, System.Data

Public Class VistaGrid
    Inherits DataGridView

    ''' <summary>
    ''' Backs fnUseHideTF, whose setter shows or hides MenuItem4 and its separator, the menu entry
    ''' that runs OnClickHide.
    ''' </summary>
    Private blnUseHide As Boolean = False
    ''' <summary>
    ''' Checked rows keyed by row index, with the DataGridViewRow as value; fnCheckedCount is its
    ''' Count. Because the keys are positions, it is cleared when DataSource is set and rebuilt in
    ''' OnSorted.
    ''' </summary>
    Private htCheckItem As Hashtable = New Hashtable
    ''' <summary>
    ''' -1 when no checkbox column exists, the column index when exactly one was added, and -2 once
    ''' a second checkbox column is added. Every check feature here tests for a value of 0 or more,
    ''' so -2 turns them all off.
    ''' </summary>
    Private intCheckedIndex As Integer = -1
    ''' <summary>
    ''' True only while the DataSource setter is writing cells, and read through fnDataUpdateTF.
    ''' </summary>
    Private blnIsDataUpdate As Boolean = False
    Private blnRowNumberTF As Boolean = False
    Private blnEnterToTabTF As Boolean = False

    ''' <summary>
    ''' Countdown shared by OnPaint, Timer1_Tick and dataGridView1_Paint_Do. A paint sets it to 1
    ''' and the header draw lowers it to 0, so the next timer tick draws the headers once more and
    ''' sets it to -1, after which ticks do nothing until the next paint.
    ''' </summary>
    Private intRedraw As Integer = 0
    Private blnHearderCombineTF As Boolean = False

    ''' <summary>
    ''' Receives the file's contents; rows of its ListViewSize table carry FormName, ListName and
    ''' Width, one row per column of a grid.
    ''' </summary>
    Private dsFormSize As DataSet = New DataSet("ListViewConfig")
    ''' <summary>
    ''' Both loading and saving exit at once when this file does not exist, so widths persist only
    ''' where the file was created beforehand.
    ''' </summary>
    Private XmlFileName As String = Application.StartupPath & "\XML\ListSize.xml"
    ''' <summary>
    ''' Also set False for the moment fnInitListViewColumnSize applies widths, and True again
    ''' afterwards.
    ''' </summary>
    Private blnListSizeSaveTF As Boolean = True
    Private MaxColumnWidth As Integer = 0
    ''' <summary>
    ''' Widths read from the file, in the order the matching rows were selected; element i is
    ''' applied to column i.
    ''' </summary>
    Private ColumnWidth() As Integer

    ''' <summary>
    ''' Raised from OnCellValueChanged only when the checked count actually changed, and from
    ''' VistaGrid_CellEndEdit on every edit of the check column, so one edit can raise it twice.
    ''' </summary>
    Public Event evCheckedCountChange(ByVal sender As Object, ByVal intCheckedCount As Integer)
    ''' <summary>
    ''' Raised after OnClickHide's loop, also when that loop ended in a caught exception; not raised
    ''' when the confirmation is declined, because Exit Sub leaves before it.
    ''' </summary>
    Public Event evCheckedItemHide(ByVal sender As Object, ByVal e As EventArgs)
    Public Event evPopMenuOpen(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised by fnSetFilter after row visibility and dtColumnData have both been updated.
    ''' </summary>
    Public Event evFliterComplite(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised from ProcessDialogKey for every dialog key that reaches it, before the key is
    ''' handled, not only for keys that change text.
    ''' </summary>
    Public Event evCellTextChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Values are compared by number, and the numbers are not in declaration order (17 sits between
    ''' 14 and 15), so new members need numbers that are still unused. fnColumnsAddTextBox maps a
    ''' few of them to cell format strings, and the DataSource setter reads a Format number from a
    ''' column's Tag.
    ''' </summary>
    Public Enum Format
        Nomal = 0
        DATE_yyMMdd = 1
        DATE_yyMMddtthhmm = 2
        DATE_tthhmm = 3
        DATE_MMddHHmm = 4
        DATE_HHmm = 5
        DATE_yyyyMMdd = 6
        DATE_MMdd = 7
        DATE_MMddHHmmss = 8
        DATE_YMD = 9
        DATE_HHmmss = 10
        DATE_YYYYMM = 11
        DATE_mmss = 12
        DATE_yyMMddHHmm = 13
        DATE_yyyyMMddHHmm = 14
        DATE_yyyyMMddHHmmss = 17
        DATE_yyyyMMdd_dw = 15
        DATE_MMdd_dw = 16
        NUM_Money = 21
        NUM_INT = 19
        NUM_INTPOINT = 20
        STR_TEL = 18
        STR_TEL_Hide = 22
    End Enum

    ''' <summary>
    ''' Shadows rather than Overrides, so the formatting below runs only when DataSource is set
    ''' through a VistaGrid reference; a set through a plain DataGridView reference goes straight to
    ''' the base property.
    ''' </summary>
    Public Shadows Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal Value As Object)
            ' fnDataUpdateTF reports True from here until the rewriting and recoloring below have
            ' finished.
            blnIsDataUpdate = True
            MyBase.DataSource = Value
            Dim Row As DataGridViewRow
            Try
                ' Cell values are overwritten in place, so on a bound grid the rewritten text goes
                ' into the bound data rows, and each write passes through OnCellValueChanged.
                For Each objCol As DataGridViewColumn In Me.Columns
                    ' Every check cell of the new rows starts unchecked, whatever the bound data
                    ' held; the new row at the bottom is skipped because it has no data behind it.
                    If objCol.Index = Me.fnCheckedIndex Then
                        For Each Row In Me.Rows
                            If Not Row.IsNewRow Then Row.Cells(Me.fnCheckedIndex).Value = False
                        Next
                    End If
                    If Not (objCol.Tag Is Nothing) Then

                        ' The number in item 0 of the column's tag, read through MyCode.fnCtype,
                        ' picks the rewrite. A Format value that has no Case here, and any column
                        ' without a tag, leaves its cells as bound.
                        Select Case CInt(MyCode.fnCtype(objCol.Tag)(0))
                            ' Both telephone cases pass the cell text to DF.fnFormatPhoneNumber
                            ' and store what it returns; they differ only in the last argument,
                            ' False here and True for STR_TEL_Hide. Nothing and DBNull cells are
                            ' skipped.
                            Case Format.STR_TEL
                                For Each Row In Me.Rows
                                    If Not Row.IsNewRow Then
                                        If Row.Cells(objCol.Name).Value IsNot Nothing AndAlso _
                                        Row.Cells(objCol.Name).Value IsNot System.DBNull.Value Then
                                            Row.Cells(objCol.Name).Value = DF.fnFormatPhoneNumber(CStr(Row.Cells(objCol.Name).Value), True, False)
                                        End If
                                    End If
                                Next
                            Case Format.STR_TEL_Hide
                                For Each Row In Me.Rows
                                    If Not Row.IsNewRow Then
                                        If Row.Cells(objCol.Name).Value IsNot Nothing AndAlso _
                                        Row.Cells(objCol.Name).Value IsNot System.DBNull.Value Then
                                            Row.Cells(objCol.Name).Value = DF.fnFormatPhoneNumber(CStr(Row.Cells(objCol.Name).Value), True, True)
                                        End If
                                    End If
                                Next
                            ' Unlike the date cases below, this one has no IsDate test, so a value
                            ' CDate cannot convert throws and ends up in the Catch, stopping the
                            ' rewrite of all later rows and columns.
                            Case Format.DATE_HHmm
                                For Each Row In Me.Rows
                                    If Not Row.IsNewRow Then
                                        If Row.Cells(objCol.Name).Value IsNot Nothing AndAlso _
                                        Row.Cells(objCol.Name).Value IsNot System.DBNull.Value Then
                                            Row.Cells(objCol.Name).Value = DF.fnFormatDate(CDate(Row.Cells(objCol.Name).Value))
                                        End If
                                    End If
                                Next
                            ' The date cases share one pattern: non-null values that IsDate
                            ' accepts are converted with CDate and replaced by DF.fnFormatDate's
                            ' result for the named DF.DateFormat; values IsDate rejects are left
                            ' untouched.
                            Case Format.DATE_yyMMdd
                                For Each Row In Me.Rows
                                    If Not Row.IsNewRow Then
                                        If Row.Cells(objCol.Name).Value IsNot Nothing AndAlso _
                                        Row.Cells(objCol.Name).Value IsNot System.DBNull.Value Then
                                            If IsDate(Row.Cells(objCol.Name).Value) Then
                                                Row.Cells(objCol.Name).Value = DF.fnFormatDate(CDate(Row.Cells(objCol.Name).Value), DF.DateFormat.yyMMdd)
                                            End If
                                        End If
                                    End If
                                Next
                            Case Format.DATE_MMdd
                                For Each Row In Me.Rows
                                    If Not Row.IsNewRow Then
                                        If Row.Cells(objCol.Name).Value IsNot Nothing AndAlso _
                                        Row.Cells(objCol.Name).Value IsNot System.DBNull.Value Then
                                            If IsDate(Row.Cells(objCol.Name).Value) Then
                                                Row.Cells(objCol.Name).Value = DF.fnFormatDate(CDate(Row.Cells(objCol.Name).Value), DF.DateFormat.MMdd)
                                            End If
                                        End If
                                    End If
                                Next
                            Case Format.DATE_MMddHHmm
                                For Each Row In Me.Rows
                                    If Not Row.IsNewRow Then
                                        If Row.Cells(objCol.Name).Value IsNot Nothing AndAlso _
                                        Row.Cells(objCol.Name).Value IsNot System.DBNull.Value Then
                                            If IsDate(Row.Cells(objCol.Name).Value) Then
                                                Row.Cells(objCol.Name).Value = DF.fnFormatDate(CDate(Row.Cells(objCol.Name).Value), DF.DateFormat.MMddHHmm)
                                            End If
                                        End If
                                    End If
                                Next
                            Case Format.DATE_MMddHHmmss
                                For Each Row In Me.Rows
                                    If Not Row.IsNewRow Then
                                        If Row.Cells(objCol.Name).Value IsNot Nothing AndAlso _
                                        Row.Cells(objCol.Name).Value IsNot System.DBNull.Value Then
                                            If IsDate(Row.Cells(objCol.Name).Value) Then
                                                Row.Cells(objCol.Name).Value = DF.fnFormatDate(CDate(Row.Cells(objCol.Name).Value), DF.DateFormat.MMddHHmmss)
                                            End If
                                        End If
                                    End If
                                Next
                        End Select
                    End If
                Next
            Catch ex As Exception
                ' The exception is rethrown with a prefix; the Finally still runs, but the two
                ' steps after End Try are skipped on this path, so fnDataUpdateTF keeps reporting
                ' True and the filter table is not rebuilt.
                Throw New Exception("DataSource Format Error:" & ex.Message, ex)
            Finally
                ' Row indices now refer to the new rows, so any entries left from the old data
                ' would point at the wrong rows.
                htCheckItem.Clear()
                ' Colors are applied after the rewrite, so rule B of fnUpDateCellColor matches
                ' against the rewritten text.
                Call fnUpDateCellColor()
            End Try
            blnIsDataUpdate = False

            ' Counts the distinct values of the new visible rows; without this, the filter form
            ' would list values from the previous data.
            If blnFilterUseTF Then fnSetFilterData()
        End Set
    End Property
    Public ReadOnly Property fnDataUpdateTF() As Boolean
        Get
            Return blnIsDataUpdate
        End Get
    End Property

    ''' <summary>
    ''' Any assignment, False included, turns row headers on; OnRowPostPaint draws the numbers only
    ''' while the value is True.
    ''' </summary>
    Public Property fnSetShowRowNumber() As Boolean
        Get
            Return blnRowNumberTF
        End Get
        Set(ByVal Value As Boolean)
            blnRowNumberTF = Value
            MyBase.RowHeadersVisible = True
        End Set
    End Property
    Public Property fnUseHideTF() As Boolean
        Get
            Return blnUseHide
        End Get
        Set(ByVal Value As Boolean)
            blnUseHide = Value
            Me.MenuItem4.Visible = blnUseHide
            Me.MenuItemLine2.Visible = blnUseHide
        End Set
    End Property

    Public Property fnSetColumnSizeSaveTF() As Boolean
        Get
            Return blnListSizeSaveTF
        End Get
        Set(ByVal Value As Boolean)
            blnListSizeSaveTF = Value
        End Set
    End Property

    Private strListItemKey As String = ""
    Public Property fnCurrentListItemKey() As String
        Get
            Return strListItemKey
        End Get
        Set(ByVal Value As String)
            strListItemKey = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads the first entry of SelectedRows, or -1 when nothing is selected. The setter ignores
    ''' indices outside 0 to Rows.Count - 1.
    ''' </summary>
    Public Property fnSelectedIndex() As Integer
        Get
            If SelectedRows.Count > 0 Then
                Return SelectedRows.Item(0).Index
            Else
                Return -1
            End If
        End Get
        Set(ByVal Value As Integer)
            If Value >= 0 And Value < Rows.Count Then
                Dim mlt As Boolean = MultiSelect
                ' MultiSelect is off while the row is selected and CurrentCell is moved, and the
                ' caller's setting is restored afterwards, so the change leaves one row selected.
                MultiSelect = False
                MyBase.Rows(Value).Selected = True
                ' Puts the current cell in column 0 of that row; the base grid throws when that
                ' cell is not visible, for example when column 0 is hidden.
                CurrentCell = MyBase.Item(0, Value)
                MultiSelect = mlt
            End If
        End Set
    End Property
    Public Overloads Function fnValidListSelect(ByVal CheckType As DF.ValidListItem) As Boolean
        Return fnValidListSelect(CheckType, "")
    End Function
    ''' <summary>
    ''' SelectedItemsCount tests highlighted rows; every other DF.ValidListItem value tests checked
    ''' rows. On failure a warning box is shown, prefixed with "[strMessage]" when strMessage is not
    ''' empty, and False is returned.
    ''' </summary>
    Public Overloads Function fnValidListSelect(ByVal CheckType As DF.ValidListItem, ByVal strMessage As String) As Boolean
        Dim blnResult As Boolean = True
        If CheckType = DF.ValidListItem.SelectedItemsCount Then
            If Me.SelectedRows.Count = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 선택(색반전)하세요.", MsgBoxStyle.Exclamation, "확인")
                blnResult = False
            End If
        Else
            If Me.fnCheckedCount = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 체크(체크표시)하세요.", MsgBoxStyle.Exclamation, "확인")
                blnResult = False
            End If
        End If
        Return blnResult
    End Function

    ''' <summary>
    ''' With blnOrderConvertTF the direction flips from the current SortOrder: Ascending becomes
    ''' Descending, and None or Descending becomes Ascending. Without it blnAscendingTF picks the
    ''' direction, so calling with only an index sorts descending. An index past the last column
    ''' skips the sort, exceptions are swallowed and True is always returned.
    ''' </summary>
    Public Overloads Function fnSortByColumnIndex(ByVal intColumnIndex As Integer, Optional ByVal blnOrderConvertTF As Boolean = False, Optional ByVal blnAscendingTF As Boolean = False) As Boolean
        Try
            If intColumnIndex < Me.Columns.Count Then
                If blnOrderConvertTF Then
                    If MyBase.SortOrder = SortOrder.Ascending Then
                        ' Sorting raises OnSorted, which rebuilds the checked set and reapplies
                        ' colors for the new order.
                        MyBase.Sort(Columns.Item(intColumnIndex), ListSortDirection.Descending)
                    Else
                        MyBase.Sort(Columns.Item(intColumnIndex), ListSortDirection.Ascending)
                    End If
                Else
                    If blnAscendingTF Then
                        MyBase.Sort(Columns.Item(intColumnIndex), ListSortDirection.Ascending)
                    Else
                        MyBase.Sort(Columns.Item(intColumnIndex), ListSortDirection.Descending)
                    End If
                End If
            End If

            ' Filter flags are reset to shown; fnSetFilterData then rebuilds dtColumnData from the
            ' currently visible rows with no column marked.
            If blnFilterUseTF Then
                For Each dr As DataRow In dtColumnData.Rows
                    dr.Item("ViewTF") = True
                Next
            End If
            ' That rebuild also strips the trailing "*" from every header and makes every column
            ' NotSortable, so while filtering is on a header click does not sort and ordering goes
            ' through this method.
            If blnFilterUseTF Then fnSetFilterData()

        Catch ex As Exception
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Counts entries of htCheckItem, not cells; it matches the grid only while OnCellValueChanged,
    ''' OnSorted and the DataSource setter have kept the set in step.
    ''' </summary>
    Public Function fnCheckedCount() As Integer
        Return htCheckItem.Count
    End Function
    Public Function fnCheckedIndex() As Integer
        Return intCheckedIndex
    End Function

    ''' <summary>
    ''' Filter table with one row per column index and cell text (Convert.ToString of the value):
    ''' ViewTF says whether rows with that text are shown, Count how many rows have it, and
    ''' ColumnDiv is always "B" here. It is handed to frmVistaGridFilter, and fnSetFilter reads its
    ''' ViewTF flags back.
    ''' </summary>
    Private dtColumnData As DataTable
    Private blnFilterUseTF As Boolean = False
    Public Property fnUseFilterTF() As Boolean
        Get
            Return blnFilterUseTF
        End Get
        Set(ByVal Value As Boolean)
            ' Setting True builds a new, empty table each time, discarding earlier flags; it stays
            ' empty until fnSetFilterData runs. Setting False keeps the old table.
            blnFilterUseTF = Value
            If blnFilterUseTF Then
                dtColumnData = New DataTable
                With dtColumnData
                    .Columns.Add("ColumnIndex", GetType(Integer))
                    .Columns.Add("FiledText", GetType(String))
                    .Columns.Add("ViewTF", GetType(Boolean))
                    .Columns.Add("ColumnDiv", GetType(String))
                    .Columns.Add("Count", GetType(Integer))
                    ' The compound key makes Rows.Contains and Rows.Find take a two-item array,
                    ' column index first and text second, as aryKey in the filter methods.
                    .PrimaryKey = New DataColumn() {.Columns("ColumnIndex"), .Columns("FiledText")}
                End With
            End If
        End Set
    End Property

    Public Property fnSetHearderCombineTF() As Boolean
        Get
            Return blnHearderCombineTF
        End Get
        Set(ByVal Value As Boolean)
            blnHearderCombineTF = Value
        End Set
    End Property
    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal Value As Boolean)
            blnEnterToTabTF = Value
        End Set
    End Property
    ''' <summary>
    ''' keyData And KeyCode drops the modifier bits, so Shift+Enter and Ctrl+Enter are also treated
    ''' as Enter here, and the full keyData is what ProcessTabKey receives.
    ''' </summary>
    <UIPermission(SecurityAction.LinkDemand, Window:=UIPermissionWindow.AllWindows)> _
   Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        Dim key As Keys = (keyData And Keys.KeyCode)
        RaiseEvent evCellTextChanged(Me, New EventArgs)
        If (key = Keys.Enter) Then
            ' In EditProgrammatically mode Enter commits the current edit and is consumed, so the
            ' current cell does not move to the next row; the Enter-to-Tab option is not consulted
            ' in that mode.
            If Me.EditMode = DataGridViewEditMode.EditProgrammatically Then
                MyBase.EndEdit()
                Return True
            End If
            If blnEnterToTabTF Then Return Me.ProcessTabKey(keyData)
        End If
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    ''' <summary>
    ''' Covers Enter while no cell editor is active, which does not come through ProcessDialogKey.
    ''' In EditProgrammatically mode the key is swallowed without EndEdit; otherwise the
    ''' Enter-to-Tab option applies as in ProcessDialogKey.
    ''' </summary>
    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        ' Suppress the Enter key.
        If (e.KeyCode = Keys.Enter) Then
            If Me.EditMode = DataGridViewEditMode.EditProgrammatically Then
                Return True
            End If
            If blnEnterToTabTF Then Return Me.ProcessTabKey(e.KeyData)
        End If

        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    ''' <summary>
    ''' Color rules read by fnUpDateCellColor; each MyCode's fnText picks the rule kind, "A" or "B",
    ''' and its items 0 and 1 carry the rule's data.
    ''' </summary>
    Private aryCellColor As ArrayList
    Public Sub fnSetCellColorInit()
        ' Empties the rule list without repainting; colors already set on cells stay until the
        ' cells are restyled.
        If aryCellColor IsNot Nothing Then aryCellColor.Clear()
    End Sub
    ''' <summary>
    ''' Replaces the whole rule list with the given rules rather than appending to it; nothing is
    ''' recolored until fnUpDateCellColor runs.
    ''' </summary>
    Public Sub fnSetCellColorAdd(ByVal ParamArray codeColor() As MyCode)
        aryCellColor = New ArrayList
        aryCellColor.AddRange(codeColor)
    End Sub
    ''' <summary>
    ''' Applies every rule to every non-new row. It does nothing with no rules or with more than
    ''' 50000 rows. Cells that no longer match a rule keep whatever ForeColor they had before.
    ''' </summary>
    Public Sub fnUpDateCellColor()
        If aryCellColor Is Nothing Then
            Exit Sub
        ElseIf aryCellColor.Count = 0 Then
            Exit Sub
        ElseIf Me.RowCount > 50000 Then
            Exit Sub
        End If
        For Each dgr As DataGridViewRow In Rows
            If Not dgr.IsNewRow Then
                For Each CodeC As MyCode In aryCellColor
                    Select Case CodeC.fnText
                        ' Rule A: item 0 names a grid column and item 1 a field of the bound
                        ' DataRowView holding an ARGB integer, which becomes that cell's fore
                        ' color. Rows must be bound through DataRowView, such as a DataTable or
                        ' DataView source, or the DirectCast throws; DBNull fields leave the
                        ' cell's color as it is.
                        Case "A"
                            If Me.Columns.Contains(CodeC(0)) Then
                                If DirectCast(dgr.DataBoundItem, DataRowView).Row.Item(CodeC(1)) IsNot System.DBNull.Value Then
                                    dgr.Cells(CStr(CodeC(0))).Style.ForeColor = System.Drawing.Color.FromArgb( _
                                    CInt(DirectCast(dgr.DataBoundItem, DataRowView).Row.Item(CodeC(1))))
                                End If
                            End If
                        ' Rule B: item 0 names a column and item 1 is a Hashtable from cell value
                        ' to Color. Example: a table mapping "N" to Color.Red turns every cell in
                        ' that column holding "N" red; values not in the table keep their color.
                        Case "B"
                            If DirectCast(CodeC(1), System.Collections.Hashtable).ContainsKey(dgr.Cells(CodeC(0).ToString).Value) Then
                                dgr.Cells(CodeC(0)).Style.ForeColor = DirectCast(CodeC(1), System.Collections.Hashtable).Item(dgr.Cells(CodeC(0).ToString).Value)
                            End If
                    End Select
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Does nothing without a single check column. It visits every row, hidden ones included. Each
    ''' assignment goes through OnCellValueChanged, so htCheckItem and evCheckedCountChange follow
    ''' row by row. A failure part way is swallowed, leaving later rows as they were.
    ''' </summary>
    Public Sub fnSelectAll(Optional ByVal blnTrue As Boolean = True, Optional ByVal blnInvers As Boolean = False)
        Try
            If intCheckedIndex < 0 Then
                Exit Sub
            End If
            For Each row As DataGridViewRow In Rows
                If blnInvers Then
                    ' The inverse applies Not to each cell's current value, so every row's check
                    ' flips independently rather than all being set alike.
                    DirectCast(row.Cells(intCheckedIndex), System.Windows.Forms.DataGridViewCheckBoxCell).Value = Not DirectCast(row.Cells(intCheckedIndex), System.Windows.Forms.DataGridViewCheckBoxCell).Value
                Else
                    DirectCast(row.Cells(intCheckedIndex), System.Windows.Forms.DataGridViewCheckBoxCell).Value = blnTrue
                End If
            Next
            ' Repaints so the check marks are shown.
            Me.Invalidate()
        Catch ex As Exception
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' A column counts as a check column only when its cell template's type name is exactly
    ''' DataGridViewCheckBoxCell. Example: a checkbox column at index 0 gives 0; adding a second
    ''' checkbox column later makes the value -2.
    ''' </summary>
    Protected Overrides Sub OnColumnAdded(ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
        MyBase.OnColumnAdded(e)
        If e.Column.CellTemplate.GetType().Name = "DataGridViewCheckBoxCell" Then
            If intCheckedIndex = -1 Then
                intCheckedIndex = e.Column.Index
            Else
                intCheckedIndex = -2
            End If
        End If
    End Sub
    Protected Overrides Sub OnColumnRemoved(ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
        MyBase.OnColumnRemoved(e)
        ' The removed column may no longer carry its old index, so the checked column is known
        ' by its cell type as in OnColumnAdded. Removing a column before it moves it one to the
        ' left.
        If e.Column.CellTemplate.GetType().Name = "DataGridViewCheckBoxCell" And intCheckedIndex >= 0 Then
            htCheckItem.Clear()
            intCheckedIndex = -1
        ElseIf intCheckedIndex > 0 AndAlso (intCheckedIndex >= Columns.Count OrElse Columns(intCheckedIndex).CellTemplate.GetType().Name <> "DataGridViewCheckBoxCell") Then
            intCheckedIndex -= 1
        End If
    End Sub
    Protected Overrides Sub OnSorted(ByVal e As System.EventArgs)
        MyBase.OnSorted(e)
        ' The checked set is keyed by row index, so it is rebuilt for the rows' new order.
        htCheckItem.Clear()
        If intCheckedIndex >= 0 Then
            For Each row As DataGridViewRow In Rows
                ' DBNull values are skipped and Nothing counts as False, so only cells holding a
                ' true value re-enter the set under their row's new index.
                If row.Cells(intCheckedIndex).Value IsNot DBNull.Value AndAlso CBool(If(row.Cells(intCheckedIndex).Value, False)) Then htCheckItem.Add(row.Index, row)
            Next
        End If
        ' Colors are applied again once the rows are in their new order.
        Call fnUpDateCellColor()
    End Sub
    ''' <summary>
    ''' Toggles the check on mouse-up over a data cell of the check column; header clicks (row or
    ''' column -1) and clicks elsewhere are ignored. A DBNull cell becomes False rather than True on
    ''' its first click.
    ''' </summary>
    Protected Overrides Sub OnCellMouseUp(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        MyBase.OnCellMouseUp(e)
        If intCheckedIndex < 0 Then
            Exit Sub
        End If
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            If e.ColumnIndex = intCheckedIndex Then
                If DirectCast(Rows(e.RowIndex).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value Is System.DBNull.Value Then
                    Rows(e.RowIndex).Cells(e.ColumnIndex).Value = False
                Else
                    Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not CBool(DirectCast(Rows(e.RowIndex).Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value)
                End If
                ' Commits the new value, so OnCellValueChanged runs and the checked set and count
                ' event follow.
                MyBase.EndEdit()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Space flips the check of every selected row at once; a DBNull cell is treated as unchecked
    ''' and becomes True.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Space Then
            If intCheckedIndex >= 0 Then
                For Each row As DataGridViewRow In SelectedRows
                    DirectCast(row.Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = Not CBool(If(IsDBNull(row.Cells(intCheckedIndex).Value), False, row.Cells(intCheckedIndex).Value))
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reacts to a value change in any DataGridViewCheckBoxColumn, not only the one at
    ''' intCheckedIndex, and updates the same set, keyed only by row index. Changes with a row index
    ''' below 0 are ignored.
    ''' </summary>
    Protected Overrides Sub OnCellValueChanged(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        MyBase.OnCellValueChanged(e)
        If Me.Columns.Item(e.ColumnIndex).GetType().Name.ToString() = "DataGridViewCheckBoxColumn" Then
            ' The count before the change is kept so the event fires only when the set actually
            ' grew or shrank. Example: with 3 rows checked, checking row 5 gives 4 and raises the
            ' event with 4; setting an already checked row True again raises nothing.
            Dim intCnt As Integer = fnCheckedCount()
            If e.RowIndex >= 0 Then
                If DirectCast(Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).Value IsNot DBNull.Value AndAlso _
                   CType(DirectCast(Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewCheckBoxCell).Value, Boolean) Then
                    If Not htCheckItem.ContainsKey(e.RowIndex) Then htCheckItem.Add(e.RowIndex, Rows(e.RowIndex))
                Else
                    If htCheckItem.ContainsKey(e.RowIndex) Then htCheckItem.Remove(e.RowIndex)
                End If
                If Not intCnt = fnCheckedCount() Then
                    RaiseEvent evCheckedCountChange(Me, fnCheckedCount)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' A click on the check column's header checks or clears all rows, led by row 0: if row 0 is
    ''' checked every row is cleared, otherwise every row is checked. With filtering on, a click on
    ''' any other header opens the filter form for that column.
    ''' </summary>
    Protected Overrides Sub OnColumnHeaderMouseClick(ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        MyBase.OnColumnHeaderMouseClick(e)
        If blnFilterUseTF Then
            Dim point As New Point(0, 0)
            If e.ColumnIndex = fnCheckedIndex() Then
                If Rows.Count > 0 Then
                    If CType(DirectCast(Rows(0).Cells(fnCheckedIndex), System.Windows.Forms.DataGridViewCheckBoxCell).Value, Boolean) Then
                        fnSelectAll(False)
                    Else
                        fnSelectAll(True)
                    End If
                End If
            Else
                ' The form is shown modeless, starting at the cursor, and is pulled back when it
                ' would run past the working area. Example: working-area width 1920, form width
                ' 300 and cursor at X 1800 give 2100 > 1920, so X becomes 1920 - 300 - 20 = 1600;
                ' the same rule applies to Y and the height.
                Dim frm As New frmVistaGridFilter(Me, e.ColumnIndex, dtColumnData)
                If Cursor.Position.X + frm.Size.Width > Screen.GetWorkingArea(Cursor.Position).Width Then
                    point.X = Screen.GetWorkingArea(Cursor.Position).Width - frm.Size.Width - 20
                Else
                    point.X = Cursor.Position.X
                End If
                If Cursor.Position.Y + frm.Size.Height > Screen.GetWorkingArea(Cursor.Position).Height Then
                    point.Y = Screen.GetWorkingArea(Cursor.Position).Height - frm.Size.Height - 20
                Else
                    point.Y = Cursor.Position.Y
                End If
                frm.Location = point
                frm.Show()
            End If
        Else
            If e.ColumnIndex = fnCheckedIndex() Then
                If Rows.Count > 0 Then
                    If CType(DirectCast(Rows(0).Cells(fnCheckedIndex), System.Windows.Forms.DataGridViewCheckBoxCell).Value, Boolean) Then
                        fnSelectAll(False)
                    Else
                        fnSelectAll(True)
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Timer1 is started only when header combining is already on at handle creation; turning it on
    ''' later leaves the timer stopped, so only OnPaint draws the combined headers.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        MyBase.OnHandleCreated(e)
        If blnHearderCombineTF Then
            Me.Timer1.Start()
        End If
        If blnListSizeSaveTF = True Then
            ' Saved widths are applied only when the grid already has as many columns as saved
            ' rows at this moment, and FindForm must return the grid's form for the lookup to
            ' succeed.
            fnInitListViewColumnSize()
        End If
    End Sub
    Protected Overrides Sub OnColumnWidthChanged(ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs)
        MyBase.OnColumnWidthChanged(e)
        If blnListSizeSaveTF = True Then
            ' Each width change, one column at a time, reads the whole file and writes it back.
            fnSaveListViewColumnSize()
        End If
    End Sub

    ''' <summary>
    ''' The base method is not called, so the RowPostPaint event is not raised for this grid.
    ''' </summary>
    Protected Overrides Sub OnRowPostPaint(ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)

        If blnRowNumberTF Then
            Dim sf As New StringFormat
            ' The number is drawn in a 45-pixel-wide box starting at the row's left edge, inside
            ' the row header, and 2 pixels down from the row's top.
            Dim indexRect As Rectangle = New Rectangle(e.RowBounds.X, e.RowBounds.Y + 2, _
                        45, e.RowBounds.Height)

            sf.LineAlignment = StringAlignment.Center
            sf.FormatFlags = StringFormatFlags.DirectionRightToLeft
            ' Row index 0 is shown from the value 1, passed through DF.fnFormatComma with the
            ' arguments given here.
            e.Graphics.DrawString(DF.fnFormatComma(e.RowIndex + 1, 2, False, False), MyBase.Font, Brushes.Black, indexRect, sf)

        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' In the designer nothing is drawn over the headers and the countdown is not touched.
        If Me.DesignMode Then Exit Sub
        ' Arms the timer's extra header draw; the call below lowers this back to 0.
        intRedraw = 1
        If blnHearderCombineTF Then
            dataGridView1_Paint_Do(e)
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If MyBase.DesignMode Then Exit Sub
        ' Counts down from a recent paint; at 0 it draws the headers once through a Graphics from
        ' CreateGraphics, then drops to -1, so later ticks do nothing until the next paint arms it
        ' again.
        If intRedraw > 0 Then
            intRedraw = intRedraw - 1
        ElseIf intRedraw = 0 Then
            dataGridView1_Paint_Do(New System.Windows.Forms.PaintEventArgs(Me.CreateGraphics, MyBase.DisplayRectangle))
            intRedraw = intRedraw - 1
        End If
    End Sub
    ''' <summary>
    ''' Header text split on "_" gives the levels of a column's header; level k is drawn in the k-th
    ''' horizontal band of that header's own height divided by its own part count. At each level,
    ''' runs of adjacent columns with equal text are merged into one box. Exceptions are swallowed,
    ''' leaving the headers partly drawn.
    ''' </summary>
    Private Sub dataGridView1_Paint_Do(ByVal e As System.Windows.Forms.PaintEventArgs)
        If MyBase.DesignMode Then Exit Sub
        If intRedraw > 0 Then
            intRedraw = intRedraw - 1
        End If
        If MyBase.ColumnCount <= 0 Then Exit Sub
        Dim intColumnIndex As Integer = 0, iColumnLen As Integer = 0
        Dim headerTextRect As Rectangle
        Dim headerTextCurrent As String = ""
        Dim headerTextNext As String = ""
        Dim sf As System.Drawing.StringFormat = New StringFormat
        Dim BeforeColumnChk As Boolean = True
        Dim CellDisplayWidthChk As Boolean = False
        Try
            headerTextRect = MyBase.GetCellDisplayRectangle(intColumnIndex, -1, True)
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            For Each dc As DataGridViewColumn In Me.Columns
                headerTextCurrent = dc.HeaderText
                If headerTextCurrent.Split("_"c).Length > iColumnLen Then iColumnLen = headerTextCurrent.Split("_"c).Length
            Next
            ' When no header contains "_", the base headers are left as drawn.
            If iColumnLen = 1 Then Exit Sub
            For Each dc As DataGridViewColumn In Me.Columns
                headerTextRect = MyBase.GetCellDisplayRectangle(dc.Index, -1, True)
                ' Every header cell is first covered with a flat gray, so the base header text
                ' does not show under the merged boxes.
                e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(213, 213, 213)), headerTextRect)
            Next
            For tempIndex2 As Integer = 0 To iColumnLen - 1
                intColumnIndex = 0
                ' Example: headers "Sales_Q1", "Sales_Q2" and "Cost" give 2 levels. At level 0
                ' "Sales" equals the next "Sales", so the box widens; at "Cost" it is drawn across
                ' both columns in the top half, and "Cost", having 1 part, gets a box of the full
                ' header height. At level 1 "Q1" and "Q2" are drawn separately and "Cost", with no
                ' second part, draws nothing.
                Do Until intColumnIndex >= (Me.ColumnCount)
                    CellDisplayWidthChk = False
                    headerTextCurrent = Me.Columns(intColumnIndex).HeaderText
                    If intColumnIndex + 1 < Me.ColumnCount Then
                        headerTextNext = Me.Columns.Item(intColumnIndex + 1).HeaderText
                    Else
                        headerTextNext = ""
                    End If
                    ' Starts a new box at this column when the previous box was just drawn;
                    ' otherwise this column's width is added to the open box.
                    If BeforeColumnChk Then
                        BeforeColumnChk = False
                        headerTextRect = MyBase.GetCellDisplayRectangle(intColumnIndex, -1, True)
                        headerTextRect.Y = CInt(headerTextRect.Y + ((headerTextRect.Height / headerTextCurrent.Split("_"c).Length) * tempIndex2))
                        headerTextRect.Width = headerTextRect.Width - 1
                        headerTextRect.Height = CInt((headerTextRect.Height / headerTextCurrent.Split("_"c).Length) - 1)
                    Else
                        headerTextRect.Width = headerTextRect.Width + MyBase.GetCellDisplayRectangle(intColumnIndex, -1, True).Width
                    End If
                    ' The last column has no neighbor, so it closes its box when it has text at
                    ' this level.
                    If headerTextNext.Length = 0 Then
                        If headerTextCurrent.Split("_"c).Length > tempIndex2 Then
                            CellDisplayWidthChk = True
                        Else
                            CellDisplayWidthChk = False
                        End If
                    Else
                        If headerTextCurrent.Split("_"c).Length > tempIndex2 Then
                            If headerTextNext.Split("_"c).Length > tempIndex2 Then
                                CellDisplayWidthChk = True
                            Else
                                CellDisplayWidthChk = False
                            End If
                        Else
                            CellDisplayWidthChk = False
                        End If

                        If CellDisplayWidthChk Then
                            ' Equal text at this level with the next column keeps the box open; a
                            ' mismatch, or either column having no part at this level, closes it.
                            If headerTextCurrent.Split("_"c)(tempIndex2) = headerTextNext.Split("_"c)(tempIndex2) Then
                                CellDisplayWidthChk = False
                            Else
                                CellDisplayWidthChk = True
                            End If
                        Else
                            CellDisplayWidthChk = True
                        End If
                    End If

                    If CellDisplayWidthChk Then
                        BeforeColumnChk = True
                        ' A column with fewer parts than this level closes the box without
                        ' drawing, so the previous level's box shows through.
                        If headerTextCurrent.Split("_"c).Length > tempIndex2 Then
                            e.Graphics.FillRectangle(New SolidBrush(Color.FromArgb(247, 248, 250)), headerTextRect)
                            e.Graphics.DrawString(headerTextCurrent.Split("_"c)(tempIndex2), MyBase.ColumnHeadersDefaultCellStyle.Font, New SolidBrush(Color.Black), headerTextRect, sf)
                        End If
                    End If
                    intColumnIndex = intColumnIndex + 1
                Loop
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Loads the widths saved for this form and grid and applies them by column position. When
    ''' their count differs from the column count, this grid's rows are only marked deleted in
    ''' memory, so they drop out of the file on the next save. Read and parse failures are
    ''' swallowed.
    ''' </summary>
    Private Sub fnInitListViewColumnSize()
        If Not File.Exists(Me.XmlFileName) Then Exit Sub
        Dim iLineCount As Integer, strFilter As String
        Dim ListViewRows As DataRow()
        Dim rowLoop As Integer
        Dim itemRow As DataRow
        Try
            ' ReadXml merges into dsFormSize, so the ListViewSize table exists for
            ' fnSaveListViewColumnSize only once this has succeeded.
            Me.dsFormSize.ReadXml(Me.XmlFileName)
            iLineCount = 0
            strFilter = ""
            ' Rows are matched by the form's Name and this grid's Name, so two grids with the same
            ' name on one form share their rows.
            strFilter = "FormName='" & Me.FindForm.Name & "' AND ListName='" & Me.Name & "'"
            ListViewRows = Me.dsFormSize.Tables("ListViewSize").Select(strFilter)
            ReDim Me.ColumnWidth(ListViewRows.Length)
            For rowLoop = 0 To ListViewRows.Length - 1
                itemRow = ListViewRows(rowLoop)
                Me.ColumnWidth(iLineCount) = CInt(itemRow.Item("Width"))
                iLineCount = iLineCount + 1
            Next rowLoop
            If iLineCount > 0 Then
                If iLineCount <> Me.Columns.Count Then
                    Dim dtr As DataRow
                    Dim aryDr As DataRow()
                    aryDr = Me.dsFormSize.Tables("ListViewSize").Select(strFilter)
                    For index As Integer = 0 To aryDr.Length - 1
                        dtr = aryDr(index)
                        dtr.Delete()
                    Next
                Else
                    iLineCount = 0
                    ' Saving is off while the saved widths are applied, so OnColumnWidthChanged does
                    ' not read and write the file again once per column.
                    blnListSizeSaveTF = False
                    For Each cHead As DataGridViewColumn In Me.Columns
                        ' Width i goes to column i in collection order; a saved width under a
                        ' column's MinimumWidth is raised by the column.
                        cHead.Width = Me.ColumnWidth(iLineCount)
                        iLineCount = iLineCount + 1
                    Next
                    blnListSizeSaveTF = True

                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Saves only when the file already exists. This grid's rows are replaced by one width per
    ''' column, and the whole file is written back.
    ''' </summary>
    Private Sub fnSaveListViewColumnSize()
        If Not File.Exists(Me.XmlFileName) Then Exit Sub
        Dim strFilter As String
        Dim ListViewRows As DataRow()
        Dim itemRow As DataRow
        Try
            ' Starts from the file as it is now, so widths saved since by other lists are kept. Before
            ' fnInitListViewColumnSize has read the file there is no table and nothing is saved.
            Me.dsFormSize.Tables("ListViewSize").Clear()
            Me.dsFormSize.ReadXml(Me.XmlFileName)
            strFilter = ""
            strFilter = "FormName='" & Me.FindForm.Name & "' AND ListName='" & Me.Name & "'"
            ListViewRows = Me.dsFormSize.Tables("ListViewSize").Select(strFilter)
            ' The old rows are marked deleted and are left out of the file by WriteXml.
            For rowLoop As Integer = 0 To ListViewRows.Length - 1
                itemRow = ListViewRows(rowLoop)
                itemRow.Delete()
            Next rowLoop
            ' One row per column in collection order, hidden columns included, which is the order
            ' fnInitListViewColumnSize applies them in.
            For Each column As DataGridViewColumn In Me.Columns
                itemRow = dsFormSize.Tables("ListViewSize").NewRow
                With itemRow
                    .Item("FormName") = Me.FindForm.Name
                    .Item("ListName") = Me.Name
                    .Item("Width") = column.Width
                End With
                dsFormSize.Tables("ListViewSize").Rows.Add(itemRow)
            Next
            ' Writes the whole dataset, rows of every other form and grid included.
            dsFormSize.WriteXml(XmlFileName)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The three context-menu handlers route to fnSelectAll: check all, clear all, and invert.
    ''' </summary>
    Private Sub OnClickSelectAll(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem1.Click
        fnSelectAll()
    End Sub
    Private Sub OnClickUnSelectAll(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem2.Click
        fnSelectAll(False)
    End Sub
    Private Sub OnClickInvert(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem3.Click
        fnSelectAll(True, True)
    End Sub
    ''' <summary>
    ''' Neither the current row nor, on a bound grid, the row at the currency manager's position can
    ''' be made invisible, so the current cell is cleared and the position moved to the next (or
    ''' previous) visible row before hiding.
    ''' </summary>
    Private Sub fnHideRow(ByVal dgr As DataGridViewRow)
        Me.CurrentCell = Nothing
        ' GetNextRow and GetPreviousRow return -1 when there is none, so the larger value picks
        ' the next visible row if any, else the previous one. Example: hiding current row 4 with
        ' rows 3 and 5 visible moves the position to 5.
        If MyBase.DataSource IsNot Nothing AndAlso BindingContext(MyBase.DataSource, DataMember).Position = dgr.Index Then BindingContext(MyBase.DataSource, DataMember).Position = Math.Max(Rows.GetNextRow(dgr.Index, DataGridViewElementStates.Visible), Rows.GetPreviousRow(dgr.Index, DataGridViewElementStates.Visible))
        dgr.Visible = False
    End Sub
    ''' <summary>
    ''' After the confirmation question, which shows the checked count, every row whose check is
    ''' True is unchecked and then hidden.
    ''' </summary>
    Private Sub OnClickHide(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem4.Click
        Try
            If Not mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcQuestion, "체크된 " & DF.fnFormatComma(htCheckItem.Count, 2, False, False) & "건을 숨기시겠습니까?") Then Exit Sub
            For Each dgr As DataGridViewRow In Rows
                ' The cell is looked up by intCheckedIndex directly, so without a single check
                ' column the lookup throws on the first row and the Catch ends the loop with
                ' nothing hidden.
                If DirectCast(dgr.Cells(intCheckedIndex), DataGridViewCheckBoxCell).Value = True Then
                    ' Unchecking first lets OnCellValueChanged remove the row from htCheckItem, so
                    ' the count no longer includes rows that are hidden.
                    If fnCheckedIndex() >= 0 Then dgr.Cells(fnCheckedIndex).Value = False
                    fnHideRow(dgr)
                End If
            Next
            ' Recounts the filter table over the rows still visible.
            If blnFilterUseTF Then fnSetFilterData()
        Catch ex As Exception
        Finally
        End Try
        RaiseEvent evCheckedItemHide(Me, e)
    End Sub
    ''' <summary>
    ''' Runs each time the menu is shown or hidden and refreshes the top item's text. The total is
    ''' Rows.Count, which includes hidden rows and the new row; the checked count appears only when
    ''' a single check column exists.
    ''' </summary>
    Private Sub OnViewMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopMenu.VisibleChanged
        Try
            If intCheckedIndex >= 0 Then
                Me.MenuItemTop.Text = "전체: " & DF.fnFormatComma(MyBase.Rows.Count, 2, False, False) & "건, 선택: " & DF.fnFormatComma(htCheckItem.Count, 2, False, False) & "건"
            Else
                Me.MenuItemTop.Text = "전체: " & DF.fnFormatComma(MyBase.Rows.Count, 2, False, False) & "건"
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub OnPopMenuOpen(ByVal sender As Object, ByVal e As EventArgs) Handles PopMenu.Opened
        RaiseEvent evPopMenuOpen(sender, e)
    End Sub

    ''' <summary>
    ''' A negative index shows every row; otherwise each row is hidden or shown by the ViewTF flag
    ''' of its text in that column, and rows whose text is not in the table keep their visibility.
    ''' </summary>
    Public Overloads Sub fnSetFilter(ByVal intColumnIndex As Integer)

        If Not blnFilterUseTF Then Exit Sub
        Dim aryKey(1) As Object
        aryKey(0) = 0
        aryKey(1) = ""
        Try
            ' fnSetFilterData exits while this is off; it is turned on again just before the
            ' rebuild at the end. An exception rethrown from here leaves it off.
            blnFilterUseTF = False
            If intColumnIndex < 0 Then
                For Each dgr As DataGridViewRow In Rows
                    If Not dgr.Visible Then
                        dgr.Visible = True
                    End If
                Next
            Else
                For Each dgr As DataGridViewRow In Rows
                    aryKey(0) = intColumnIndex
                    aryKey(1) = Convert.ToString(dgr.Cells(intColumnIndex).Value)
                    ' The key text is made with Convert.ToString just as fnSetFilterData made it,
                    ' so the lookup matches the table's FiledText.
                    If dtColumnData.Rows.Contains(aryKey) Then
                        If dtColumnData.Rows.Find(aryKey).Item("ViewTF") = False Then
                            fnHideRow(dgr)
                        Else
                            dgr.Visible = True
                        End If

                    End If
                Next

            End If
            ' Hidden rows lose their check, so the checked set and count cover visible rows only.
            For Each dgr As DataGridViewRow In Rows
                If fnCheckedIndex() >= 0 Then
                    If Not dgr.Visible Then
                        If dgr.Cells(fnCheckedIndex).Value = True Then
                            dgr.Cells(fnCheckedIndex).Value = False
                        End If
                    End If
                End If
            Next
            blnFilterUseTF = True
            ' The filtered column is excepted, so its header gets "*" and its hidden values stay
            ' listed, with ViewTF False, for the filter form to offer.
            fnSetFilterData(intColumnIndex)
            RaiseEvent evFliterComplite(Me, New System.EventArgs)
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Clears dtColumnData and, for each column, adds one row per distinct text among the visible
    ''' rows, with ViewTF True and Count the number of visible rows holding it. Example: visible
    ''' values "A", "B", "A" in column 2 give (2, "A", True, 2) and (2, "B", True, 1). Values found
    ''' only in hidden rows are not listed, except for intExceptColumn.
    ''' </summary>
    Private Overloads Sub fnSetFilterData(Optional ByVal intExceptColumn As Integer = -1)

        If Not blnFilterUseTF Then Exit Sub

        Dim aryKey(1) As Object
        aryKey(0) = 0
        aryKey(1) = ""
        Dim dr As DataRow

        dtColumnData.Rows.Clear()
        Try
            For tempIndex As Integer = 0 To Me.Columns.Count - 1
                For Each dgr As DataGridViewRow In Rows
                    If dgr.Visible Then
                        aryKey(0) = tempIndex
                        aryKey(1) = Convert.ToString(dgr.Cells(tempIndex).Value)
                        If Not dtColumnData.Rows.Contains(aryKey) Then
                            dr = dtColumnData.NewRow
                            dr.Item("ColumnIndex") = tempIndex
                            dr.Item("FiledText") = Convert.ToString(dgr.Cells(tempIndex).Value)
                            dr.Item("ViewTF") = True
                            dr.Item("ColumnDiv") = "B"
                            dr.Item("Count") = 1
                            dtColumnData.Rows.Add(dr)
                        Else
                            Dim dataRowF As DataRow = dtColumnData.Rows.Find(aryKey)
                            dataRowF("Count") = dataRowF("Count") + 1
                        End If
                    End If
                Next
                ' Every header loses its trailing "*" and becomes NotSortable on each rebuild;
                ' only the excepted column gets its "*" back below.
                Me.Columns(tempIndex).HeaderText = Me.Columns(tempIndex).HeaderText.TrimEnd("*"c)
                Me.Columns(tempIndex).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            If intExceptColumn >= 0 Then
                With Me.Columns(intExceptColumn)
                    .HeaderText = .HeaderText & "*"
                End With
                ' Hidden rows of the excepted column add their text with ViewTF False. A text that
                ' also occurs in a visible row, possible when another column's filter hid the row,
                ' is counted into the existing row, which stays ViewTF True.
                For Each dgr As DataGridViewRow In Rows
                    If Not dgr.Visible Then
                        aryKey(0) = intExceptColumn
                        aryKey(1) = Convert.ToString(dgr.Cells(intExceptColumn).Value)
                        If Not dtColumnData.Rows.Contains(aryKey) Then
                            dr = dtColumnData.NewRow
                            dr.Item("ColumnIndex") = intExceptColumn
                            dr.Item("FiledText") = Convert.ToString(dgr.Cells(intExceptColumn).Value)
                            dr.Item("ViewTF") = False
                            dr.Item("ColumnDiv") = "B"
                            dr.Item("Count") = 1
                            dtColumnData.Rows.Add(dr)
                        Else
                            Dim dataRowF As DataRow = dtColumnData.Rows.Find(aryKey)
                            dataRowF("Count") = dataRowF("Count") + 1
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
        End Try

    End Sub


    ''' <summary>
    ''' Builds a text column whose Name and DataPropertyName are both pDataPropertyName, which the
    ''' by-name lookups in the DataSource setter and color rules rely on; the header text defaults
    ''' to that name. Example: pWith 0 with the default minimum gives width 20 and a hidden column.
    ''' The new column is returned.
    ''' </summary>
    Public Function fnColumnsAddTextBox(ByVal pDataPropertyName As String _
    , Optional ByVal pHeaderText As String = "" _
    , Optional ByVal pWith As Integer = 0 _
    , Optional ByVal pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleCenter _
    , Optional ByVal pTextFormat As Format = Format.Nomal _
    , Optional ByVal pReadOnly As Boolean = True _
    , Optional ByVal pMaxInputLength As Integer = 1000 _
    , Optional ByVal pMinimumWith As Integer = 20 _
    , Optional ByVal pAutoSizeMode As System.Windows.Forms.DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet _
    , Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.Automatic _
    ) As DataGridViewColumn
        Dim dgvTbc As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        If pHeaderText.Length = 0 Then pHeaderText = pDataPropertyName
        With dgvTbc
            .MinimumWidth = pMinimumWith
            .Width = Math.Max(pWith, pMinimumWith)
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            .MaxInputLength = pMaxInputLength
            .ReadOnly = pReadOnly
            ' Only these Format values set a display format: "C0" is currency with no decimals,
            ' "N0" a grouped integer, "N2" two decimals and "g" the short date with short time,
            ' all in the current culture; every other value leaves the format empty.
            Select Case pTextFormat
                Case Format.NUM_Money
                    .DefaultCellStyle.Format = "C0"
                Case Format.NUM_INT
                    .DefaultCellStyle.Format = "N0"
                Case Format.NUM_INTPOINT
                    .DefaultCellStyle.Format = "N2"
                Case Format.DATE_yyyyMMddHHmm
                    .DefaultCellStyle.Format = "g"
                Case Format.STR_TEL
                    .DefaultCellStyle.Format = "TEL"
            End Select
            .Resizable = DataGridViewTriState.True
            .AutoSizeMode = pAutoSizeMode
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            ' The tag pairs a kind code with pTextFormat; the other add methods use "2", "3" and
            ' "4".
            .Tag = New MyCode("1", pTextFormat)
            Me.Columns.Add(dgvTbc)
        End With
        Return dgvTbc
    End Function
    ''' <summary>
    ''' Adds nothing when pDataTable is Nothing. Cells show pDisplayMember and store pValueMember of
    ''' pDataTable's rows; as in fnColumnsAddTextBox, pWith of 0 or less hides the column.
    ''' </summary>
    Public Sub fnColumnsAddComboBox(ByVal pDataPropertyName As String _
      , ByVal pHeaderText As String _
      , ByVal pWith As Integer _
      , ByVal pDataTable As DataTable _
      , ByVal pDisplayMember As String _
      , ByVal pValueMember As String _
      , Optional ByVal pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft _
      , Optional ByVal pTextFormat As Format = Format.Nomal _
      , Optional ByVal pReadOnly As Boolean = True _
      , Optional ByVal pMinimumWith As Integer = 20 _
      , Optional ByVal pAutoSizeMode As System.Windows.Forms.DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet _
      , Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable _
    )
        If pDataTable Is Nothing Then Exit Sub
        Dim dgvbtn As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn
        With dgvbtn
            .MinimumWidth = pMinimumWith
            .Width = Math.Max(pWith, pMinimumWith)
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            .DataSource = pDataTable
            .DisplayMember = pDisplayMember
            .ValueMember = pValueMember
            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            .Tag = New MyCode("2", pTextFormat)
            Me.Columns.AddRange(New DataGridViewColumn() {dgvbtn})
        End With
    End Sub
    ''' <summary>
    ''' Adding this column makes OnColumnAdded claim it as the check column when it is the first
    ''' checkbox column, or sets the index to -2 when one already exists. TrueValue and FalseValue
    ''' are replaced only by non-empty strings, and unlike the other add methods it is editable by
    ''' default.
    ''' </summary>
    Public Sub fnColumnsAddCheckBox(ByVal pDataPropertyName As String _
      , ByVal pHeaderText As String _
      , Optional ByVal pWith As Integer = 20 _
      , Optional ByVal pTrueValue As String = "" _
      , Optional ByVal pFalseValue As String = "" _
      , Optional ByVal pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft _
      , Optional ByVal pTextFormat As Format = Format.Nomal _
      , Optional ByVal pReadOnly As Boolean = False _
      , Optional ByVal pMinimumWith As Integer = 20 _
      , Optional ByVal pAutoSizeMode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet _
      , Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable _
    )
        Dim dgvcbc As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
        With dgvcbc
            .MinimumWidth = pMinimumWith
            .Width = Math.Max(pWith, pMinimumWith)
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            ' Two-state only; a DBNull value counts as indeterminate, which the check handlers
            ' treat as unchecked.
            .ThreeState = False
            .IndeterminateValue = System.DBNull.Value
            If pTrueValue.Length > 0 Then .TrueValue = pTrueValue
            If pFalseValue.Length > 0 Then .FalseValue = pFalseValue
            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            .Tag = New MyCode("3", pTextFormat)
            Me.Columns.AddRange(New DataGridViewColumn() {dgvcbc})
        End With
    End Sub
    ''' <summary>
    ''' Same column setup as the other add methods, for a button column with a tooltip; pTrueValue
    ''' and pFalseValue are not used in its body.
    ''' </summary>
    Public Sub fnColumnsAddButton(ByVal pDataPropertyName As String _
        , ByVal pTrueValue As String _
        , ByVal pFalseValue As String _
        , ByVal pHeaderText As String _
        , ByVal pWith As Integer _
        , Optional ByVal pToolTipText As String = "" _
        , Optional ByVal pAlignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft _
        , Optional ByVal pTextFormat As Format = Format.Nomal _
        , Optional ByVal pReadOnly As Boolean = True _
          , Optional ByVal pMinimumWith As Integer = 20 _
          , Optional ByVal pAutoSizeMode As System.Windows.Forms.DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.NotSet _
          , Optional ByVal pSortMode As DataGridViewColumnSortMode = DataGridViewColumnSortMode.NotSortable _
        )
        Dim dgvbtc As DataGridViewButtonColumn = New DataGridViewButtonColumn
        With dgvbtc
            .MinimumWidth = pMinimumWith
            .Width = Math.Max(pWith, pMinimumWith)
            .AutoSizeMode = pAutoSizeMode
            .DataPropertyName = pDataPropertyName
            .HeaderText = pHeaderText
            .Name = pDataPropertyName
            .ToolTipText = pToolTipText
            .ReadOnly = pReadOnly
            .SortMode = pSortMode
            .DefaultCellStyle.Alignment = pAlignment
            .Visible = pWith > 0
            .Tag = New MyCode("4", pTextFormat)
            Me.Columns.AddRange(New DataGridViewColumn() {dgvbtc})
        End With
    End Sub

    ''' <summary>
    ''' Raised after every edit of the check column with the current count, whether or not the count
    ''' changed.
    ''' </summary>
    Private Sub VistaGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellEndEdit
        If e.ColumnIndex = intCheckedIndex Then
            RaiseEvent evCheckedCountChange(Me, fnCheckedCount)
        End If
    End Sub
End Class
