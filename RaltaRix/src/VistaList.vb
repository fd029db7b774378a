''' <summary>
''' Extends a details-view list with checkbox bulk actions, a right-click menu, count labels, column
''' sorting, proportional column resizing, saved column widths per form and list, and a per-column
''' value filter. A batch of changes is wrapped in the shadowed BeginUpdate and EndUpdate. While
''' BeginUpdateTF is set, the check and selection handlers skip their base handling, and EndUpdate
''' then replays the last header sort, rebuilds the filter data and refreshes the menu header and
''' status labels once. Filtering moves rows between this list and a companion list, lvHideList, and
''' records each column's distinct values with a visibility flag in dtColumnData, which the filter
''' form receives and fnSetFilter reads. Column widths flow from OnHandleCreated through the XML
''' file into ColumnWidth and MaxColumnWidth; OnSizeChanged scales from these, and
''' OnColumnWidthChanged updates and saves them.
''' </summary>
Public Class VistaList


    ''' <summary>
    ''' Last header click that triggered an auto sort. EndUpdate replays it, so rows added during a
    ''' batch take the same sort order. It stays Nothing until a header is clicked with sorting on,
    ''' so no re-sort happens before then.
    ''' </summary>
    Private SelColumnEvent As System.Windows.Forms.ColumnClickEventArgs
    Private AutoSortTF As Boolean = True                        ' AutoSort 사용여부
    Private AutoSizeTF As Boolean = False                       ' ColumnSize Change사 자동확대
    Private AutoSortEndUpdateTF As Boolean = True               ' BeginUpdate() EndUpdate() 후 sort
    Private blnUseHide As Boolean = False                       ' popMenu 숨기기 사용여부
    ''' <summary>
    ''' Checked together with AutoSizeTF in OnSizeChanged; no code in this file sets it to False.
    ''' </summary>
    Private AutoSizeActionTF As Boolean = True
    ''' <summary>
    ''' Cleared while this class sets column widths itself (proportional resize, restored widths).
    ''' OnColumnWidthChanged then does not take those changes as user resizes that would replace the
    ''' baseline and be written to the file.
    ''' </summary>
    Private AutoColumnActionTF As Boolean = True


    Private PopMenu As New ContextMenuStrip                         ' 오른쪽 클릭 Menu
    ''' <summary>
    ''' Header item whose text fnRefreshListData rewrites with the total and checked counts.
    ''' </summary>
    Private MenuItemTop As New ToolStripMenuItem("")                ' Top
    Private MenuItemLine1 As New Windows.Forms.ToolStripSeparator   ' 구분
    ''' <summary>
    ''' Shared by the hide and find items. fnUseHideTF and fnUseFinderTF each set its visibility, so
    ''' whichever was set last decides it.
    ''' </summary>
    Private MenuItemLine2 As New Windows.Forms.ToolStripSeparator   ' 구분
    Private MenuItem1 As New ToolStripMenuItem("전체 선택")
    Private MenuItem2 As New ToolStripMenuItem("선택 해제")
    Private MenuItem3 As New ToolStripMenuItem("선택 반전")
    Private MenuItem4 As New ToolStripMenuItem("숨기기")
    Private MenuItem5 As New ToolStripMenuItem("찾기 (Ctrl+F)")

    ''' <summary>
    ''' Shows a wait message during a batch and the result count after EndUpdate. A host can swap in
    ''' its own status label through fnSetToolStripLavel_1WorkComplete so these texts appear on its
    ''' status strip.
    ''' </summary>
    Private ToolLabel1 As New Windows.Forms.ToolStripStatusLabel("")
    Private ToolLabel2 As New Windows.Forms.ToolStripStatusLabel("")
    ''' <summary>
    ''' Index of the first selected item, kept by OnSelectedIndexChanged. It is 0, not -1, when
    ''' nothing is selected, unlike fnSelectedIndex, which returns -1.
    ''' </summary>
    Public SelectedIndex As Integer = 0
    Private CheckedCount As Integer = 0

    Private BeginUpdateTF As Boolean = False                   ' Update 중 메뉴 refresh 방지

    ''' <summary>
    ''' Holds the ListViewSize table read from XmlFileName. Restore and save both use it and pick
    ''' rows by form name and list name.
    ''' </summary>
    Private dsFormSize As DataSet = New DataSet("ListViewConfig")
    Private XmlFileName As String = Application.StartupPath & "\XML\ListSize.xml"
    Private blnListSizeSaveTF As Boolean = True
    ''' <summary>
    ''' Sum of the baseline column widths. 0 means no baseline yet: OnHandleCreated then takes one,
    ''' and OnSizeChanged does not scale.
    ''' </summary>
    Private MaxColumnWidth As Integer = 0
    ''' <summary>
    ''' Baseline width of each column by position, filled by fnCalculateColumnSize. ReDim takes an
    ''' upper bound, so it has one slot more than there are columns.
    ''' </summary>
    Private ColumnWidth() As Integer


    ''' <summary>
    ''' Raised on every fnRefreshListData call, including calls made while a batch update is
    ''' running.
    ''' </summary>
    Public Event evCheckedCountChange(ByVal sender As Object, ByVal intCheckedCount As Integer)
    Public Event evCheckedItemHide(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event evPopMenuOpen(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event evFliterComplite(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised only after a header-click sort, not after fnSortByColumnIndex or the replay in
    ''' EndUpdate.
    ''' </summary>
    Public Event evSortComplite(ByVal e As System.Windows.Forms.ColumnClickEventArgs)


    ''' <summary>
    ''' Builds and wires the popup menu. It only appears once fnUsePopMenu(True) assigns it, or once
    ''' a list with CheckBoxes gets its handle.
    ''' </summary>
    Sub New()
        Me.View = System.Windows.Forms.View.Details
        Me.HoverSelection = False                                          ' mouse over select
        Me.HideSelection = False
        Me.FullRowSelect = True                                            ' 전체 row selected
        Me.fnAutoSort = True                                               ' auto sort 
        Me.AllowColumnReorder = True                                       ' allow column reorder
        ' Order of the array is the order on screen: count header, separator, the three check
        ' actions, separator, hide and find.
        Me.PopMenu.Items.AddRange(New ToolStripItem() {MenuItemTop, MenuItemLine1, MenuItem1, MenuItem2, MenuItem3, MenuItemLine2, MenuItem4, MenuItem5})
        AddHandler PopMenu.Opened, AddressOf OnPopMenuOpen
        AddHandler MenuItem1.Click, AddressOf OnClickSelectAll
        AddHandler MenuItem2.Click, AddressOf OnClickUnSelectAll
        AddHandler MenuItem3.Click, AddressOf OnClickInvert
        AddHandler MenuItem4.Click, AddressOf OnClickHide
        AddHandler MenuItem5.Click, AddressOf OnClickFind
        ' view menu
        AddHandler PopMenu.VisibleChanged, AddressOf OnViewMenu

        ' Sets the header and labels to zero counts before any item exists.
        Call fnRefreshListData()
    End Sub


    ''' <summary>
    ''' Raises the count event every time, but rewrites the texts only outside a batch, because
    ''' EndUpdate calls this again after clearing BeginUpdateTF. With CheckBoxes on, 120 items and 7
    ''' checked put both counts in the header and 7 in ToolLabel2. With CheckBoxes off, only the 120
    ''' total shows and ToolLabel2 keeps its old text.
    ''' </summary>
    Private Sub fnRefreshListData()

        RaiseEvent evCheckedCountChange(Me, CheckedItems.Count)
        If BeginUpdateTF = True Then
            ' do nothing
        Else
            If Me.CheckBoxes = True Then
                MenuItemTop.Text = "전체: " & DF.fnFormatComma(Me.Items.Count, 2, False, False) & "건, " & _
                                   "선택: " & DF.fnFormatComma(Me.CheckedItems.Count, 2, False, False) & "건"
            Else
                MenuItemTop.Text = "전체: " & DF.fnFormatComma(Me.Items.Count, 2, False, False) & "건"
            End If
            ToolLabel1.Text = "전체: " & DF.fnFormatComma(Me.Items.Count, 2, False, False) & "건"
            If CheckBoxes = True Then
                ToolLabel2.Text = "선택: " & DF.fnFormatComma(Me.CheckedItems.Count, 2, False, False) & "건"
            End If
        End If
    End Sub

    ''' <summary>
    ''' For a list with CheckBoxes, OnHandleCreated assigns PopMenu again, so turning the menu off
    ''' needs this call after the handle exists.
    ''' </summary>
    Public Sub fnUsePopMenu(ByVal blnUseTF As Boolean)
        ' popup menu 사용 여부
        If blnUseTF = True Then
            Me.ContextMenuStrip = PopMenu                                  ' 오른쪽 클릭 메뉴 사용
        Else
            Me.ContextMenuStrip = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the hide item and the separator above it.
    ''' </summary>
    Public Property fnUseHideTF As Boolean
        ' popup menu 사용 여부
        Get
            Return blnUseHide
        End Get
        Set(ByVal value As Boolean)
            blnUseHide = value
            MenuItem4.Visible = blnUseHide
            MenuItemLine2.Visible = blnUseHide
        End Set
    End Property

    Private blnFinderUseTF As Boolean = False
    Public Property fnUseFinderTF As Boolean
        ' popup menu 사용 여부
        Get
            Return blnFinderUseTF
        End Get
        Set(ByVal value As Boolean)
            ' Besides the menu item, this flag gates the Ctrl+F shortcut in VistaList_KeyDown.
            blnFinderUseTF = value
            MenuItem5.Visible = blnFinderUseTF
            MenuItemLine2.Visible = blnFinderUseTF
        End Set
    End Property


#Region "Property And Function"

    ''' <summary>
    ''' Read by OnColumnClick only when the filter is off; with the filter on, a header click never
    ''' sorts.
    ''' </summary>
    Public Property fnAutoSort As Boolean
        Get
            Return AutoSortTF
        End Get
        Set(ByVal value As Boolean)
            AutoSortTF = value
        End Set
    End Property

    ''' <summary>
    ''' When False, EndUpdate does not replay the last header sort.
    ''' </summary>
    Public Property fnAutoSortEndUpdate As Boolean
        Get
            Return AutoSortEndUpdateTF
        End Get
        Set(ByVal value As Boolean)
            AutoSortEndUpdateTF = value
        End Set
    End Property

    ''' <summary>
    ''' Enables proportional column scaling in OnSizeChanged.
    ''' </summary>
    Public Property fnAutoSizeColumn As Boolean
        Get
            Return AutoSizeTF
        End Get
        Set(ByVal value As Boolean)
            AutoSizeTF = value
        End Set
    End Property

    ''' <summary>
    ''' Gates both restoring widths when the handle is created and saving them after every column
    ''' width change.
    ''' </summary>
    Public Property fnSetColumnSizeSaveTF As Boolean
        Get
            Return blnListSizeSaveTF
        End Get
        Set(ByVal value As Boolean)
            blnListSizeSaveTF = value
        End Set
    End Property

    ''' <summary>
    ''' Setter ignores Nothing, so the count texts always have a label to write to.
    ''' </summary>
    Public Property fnSetToolStripLavel_1WorkComplete As Windows.Forms.ToolStripStatusLabel
        Get
            Return ToolLabel1
        End Get
        Set(ByVal value As Windows.Forms.ToolStripStatusLabel)
            If value IsNot Nothing Then
                ToolLabel1 = value
            End If
        End Set
    End Property

    Public Property fnSetToolStripLavel_2ListItemCount As Windows.Forms.ToolStripStatusLabel
        Get
            Return ToolLabel2
        End Get
        Set(ByVal value As Windows.Forms.ToolStripStatusLabel)
            If value IsNot Nothing Then
                ToolLabel2 = value
            End If
        End Set
    End Property

    ' User Function
    Private strListItemKey As String = ""
    ''' <summary>
    ''' Only stored and returned here, for the host's own use.
    ''' </summary>
    Public Property fnCurrentListItemKey As String
        Get
            Return strListItemKey
        End Get
        Set(ByVal value As String)
            strListItemKey = value
        End Set
    End Property

    ' User Function
    Private intSelectIndex As Integer = -1
    ''' <summary>
    ''' Holds an index the caller saves, for example before a reload. The default -1 is ignored when
    ''' fnCurrentIndexSelect applies it.
    ''' </summary>
    Public Property fnCurrentIndex As Integer
        Get
            Return intSelectIndex
        End Get
        Set(ByVal value As Integer)
            intSelectIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Reselects the saved index; an index outside 0 to Items.Count - 1 does nothing.
    ''' </summary>
    Public Sub fnCurrentIndexSelect()
        Me.fnSelectedIndex = intSelectIndex
    End Sub


    ' User Function
    Public Property fnSelectedIndex As Integer
        Get
            If Me.SelectedItems.Count > 0 Then
                Return Me.SelectedItems.Item(0).Index
            Else
                Return -1
            End If
        End Get
        Set(ByVal value As Integer)
            ' With 10 items, value 3 selects the fourth item and scrolls it into view, while -1 or
            ' 10 leave the selection alone. MultiSelect is switched off for the assignment and
            ' then restored to its earlier setting.
            If value >= 0 And value < Me.Items.Count Then
                Dim bln As Boolean = Me.MultiSelect
                Me.MultiSelect = False
                Me.Items(value).Selected = True
                Me.Items(value).EnsureVisible()
                Me.MultiSelect = bln
            End If
        End Set
    End Property

    Public Function fnValidListSelect(ByVal CheckType As DF.ValidListItem) As Boolean
        Return fnValidListSelect(CheckType, "")
    End Function

    ''' <summary>
    ''' SelectedItemsCount checks highlighted rows; any other CheckType checks ticked boxes. On
    ''' failure a warning box is shown and False is returned, so the caller can stop its action.
    ''' </summary>
    Public Function fnValidListSelect(ByVal CheckType As DF.ValidListItem, ByVal strMessage As String) As Boolean
        Dim blnTF As Boolean = True
        If CheckType = DF.ValidListItem.SelectedItemsCount Then
            If Me.SelectedItems.Count = 0 Then
                ' A non-empty strMessage is put in brackets before the prompt; for example,
                ' "Delete" gives "[Delete] 선택(색반전)하세요.", and an empty one leaves only a leading
                ' space.
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 선택(색반전)하세요.", MsgBoxStyle.Exclamation, "확인")
                blnTF = False
            End If
        Else
            If Me.CheckedItems.Count = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 체크(체크표시)하세요.", MsgBoxStyle.Exclamation, "확인")
                blnTF = False
            End If
        End If
        Return blnTF
    End Function

    Public Function fnSortByColumnIndex(ByVal intColumnIndex As Integer) As Boolean
        Return fnSortByColumnIndex(intColumnIndex, False)
    End Function

    Public Function fnSortByColumnIndex(ByVal intColumnIndex As Integer, ByVal blnOrderConvertTF As Boolean) As Boolean
        Return fnSortByColumnIndex(intColumnIndex, blnOrderConvertTF, True)
    End Function

    ''' <summary>
    ''' Builds a column-click argument for the index and passes it with both order flags to
    ''' DF_LIST.fnListViewAutoSort. An index at or beyond the column count is skipped, errors are
    ''' swallowed, and True is returned in every case. SelColumnEvent is not set, so EndUpdate does
    ''' not replay this sort.
    ''' </summary>
    Public Function fnSortByColumnIndex(ByVal intColumnIndex As Integer, ByVal blnOrderConvertTF As Boolean, ByVal blnAscendingTF As Boolean) As Boolean
        ' 지정된 column index로 sort
        Try
            If intColumnIndex < Me.Columns.Count Then
                Dim evCol As New ColumnClickEventArgs(intColumnIndex)
                DF_LIST.fnListViewAutoSort(Me, evCol, True, blnOrderConvertTF, blnAscendingTF)
            End If
        Catch ex As Exception

        End Try
        Return True
    End Function

    ''' <summary>
    ''' Tag of the first selected item, or Nothing when none is selected.
    ''' </summary>
    Public Function fnSelectTag() As Object
        Return If(SelectedItems.Count > 0, SelectedItems(0).Tag, Nothing)
    End Function

    ''' <summary>
    ''' Lets a caller see whether a batch update is in progress.
    ''' </summary>
    Public Function fnGetUpdateTF() As Boolean
        Return BeginUpdateTF
    End Function


#End Region

#Region "Filter"
    ''' <summary>
    ''' Also cleared for a while inside fnSetFilter, so that the EndUpdate it calls does not rebuild
    ''' the filter data.
    ''' </summary>
    Private blnFilterUseTF As Boolean = False
    ''' <summary>
    ''' Holds rows that were hidden or filtered out; ListViewItem objects are removed from one list
    ''' and added to the other, not copied.
    ''' </summary>
    Private lvHideList As VistaList
    ''' <summary>
    ''' One row per pair of column index and cell text, with a visibility flag and an occurrence
    ''' count; the filter form and fnSetFilter work from it.
    ''' </summary>
    Private dtColumnData As System.Data.DataTable
    Private IdxData() As Integer

    ''' <summary>
    ''' Each time True is set, a new empty value table and a new hidden-row list are created.
    ''' Setting False leaves both as they are, but header clicks go back to sorting and EndUpdate
    ''' stops rebuilding filter data.
    ''' </summary>
    Public Property fnUseFilterTF As Boolean
        Get
            Return blnFilterUseTF
        End Get
        Set(ByVal value As Boolean)
            blnFilterUseTF = value
            If blnFilterUseTF = True Then
                dtColumnData = New DataTable
                With dtColumnData
                    .Columns.Add("ColumnIndex", GetType(System.Int32))
                    .Columns.Add("FiledText", GetType(System.String))
                    .Columns.Add("ViewTF", GetType(System.Boolean))
                    .Columns.Add("ColumnDiv", GetType(System.String))
                    .Columns.Add("Count", GetType(System.Int32))
                    ' set Primary Key
                    Dim key(1) As DataColumn
                    key(0) = .Columns("ColumnIndex")
                    key(1) = .Columns("FiledText")
                    ' The composite key lets Rows.Contains and Rows.Find take an {index, text}
                    ' pair, as objKey is built throughout the filter code.
                    .PrimaryKey = key
                End With

                lvHideList = New VistaList()
            End If
        End Set
    End Property
#End Region

#Region "Sub"
    ''' <summary>
    ''' Ticks every item inside a batch, so the per-item check handlers stay quiet. EndUpdate in
    ''' Finally refreshes the counts once and ends the update even if the loop throws.
    ''' </summary>
    Public Sub fnSelectAll()
        Try
            BeginUpdate()
            For Each lvw As ListViewItem In Me.Items
                lvw.Checked = True
            Next
        Catch ex As Exception
        Finally
            EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Same batch pattern as fnSelectAll, clearing every tick.
    ''' </summary>
    Public Sub fnSelectAllCancel()
        Try
            BeginUpdate()
            For Each lvw As ListViewItem In Me.Items
                lvw.Checked = False
            Next
        Catch ex As Exception
        Finally
            EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Flips each tick; for example, 5 items with 2 ticked end with the other 3 ticked.
    ''' </summary>
    Public Sub fnSelectInvert()
        Try
            BeginUpdate()
            For Each lvw As ListViewItem In Me.Items
                lvw.Checked = Not lvw.Checked
            Next
        Catch ex As Exception
        Finally
            EndUpdate()
        End Try
    End Sub
#End Region

#Region "event overlide"
    ' column handle 클릭후 
    Protected Overrides Sub OnColumnClick(ByVal e As System.Windows.Forms.ColumnClickEventArgs)
        ' Base handler runs first, so ColumnClick subscribers see the click before any sort or
        ' filter form.
        MyBase.OnColumnClick(e)

        If blnFilterUseTF = False Then
            ' sort only
            If Me.AutoSortTF = True Then
                SelColumnEvent = e                       ' column sort시 BeginUpdate() EndUpdate() 다시 sort 하기 위해
                DF_LIST.fnListViewAutoSort(Me, e, True)      ' sort
                RaiseEvent evSortComplite(e)              ' sort 후에
            End If
        Else
            ' filter use
            Dim frmLocationPoint As New Point(0, 0)
            ' The filter form gets this list, the clicked column and the shared value table.
            Dim fpVistaListFilter As New frmVistaListFilter(Me, e.Column, dtColumnData)
            ' Keeps the form inside the working area under the cursor, 20 pixels in from the edge.
            ' For example, a working width of 1920, a form width of 300 and the cursor at X 1800
            ' give X = 1600; with the cursor at 500, the form opens at 500.
            If Cursor.Position.X + fpVistaListFilter.Size.Width > Screen.GetWorkingArea(Cursor.Position).Width Then
                frmLocationPoint.X = (Screen.GetWorkingArea(Cursor.Position).Width - fpVistaListFilter.Size.Width - 20)
            Else
                frmLocationPoint.X = Cursor.Position.X
            End If
            If Cursor.Position.Y + fpVistaListFilter.Size.Height > Screen.GetWorkingArea(Cursor.Position).Height Then
                frmLocationPoint.Y = (Screen.GetWorkingArea(Cursor.Position).Height - fpVistaListFilter.Size.Height - 20)
            Else
                frmLocationPoint.Y = Cursor.Position.Y
            End If
            fpVistaListFilter.Location = frmLocationPoint
            ' Shown modeless, so the click handler returns at once.
            fpVistaListFilter.Show()
        End If
    End Sub

    ''' <summary>
    ''' Lists with CheckBoxes get the popup menu and multi-select. The current widths become the
    ''' baseline, and saved widths, when enabled, are then restored over them.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        ' handle created
        MyBase.OnHandleCreated(e)
        If CheckBoxes = True Then
            Me.ContextMenuStrip = PopMenu
            MultiSelect = True
        End If
        ' A baseline is taken only when none exists, so a recreated handle keeps the earlier one.
        If (MaxColumnWidth = 0) Then
            fnCalculateColumnSize()                ' save Max size
        End If
        If blnListSizeSaveTF = True Then
            fnInitListViewColumnSize()
        End If
    End Sub

    ''' <summary>
    ''' Inside a batch the base event is not raised and SelectedIndex keeps its value.
    ''' </summary>
    Protected Overrides Sub OnSelectedIndexChanged(ByVal e As System.EventArgs)
        ' clicked item index save
        If BeginUpdateTF = True Then
            ' do nothing
        Else
            MyBase.OnSelectedIndexChanged(e)
            If SelectedItems.Count = 0 Then
                SelectedIndex = 0
            Else
                SelectedIndex = SelectedItems(0).Index
            End If
        End If
    End Sub
#End Region

#Region "BeginUpdate & EndUpdate"
    ''' <summary>
    ''' Shadows, not Overrides: code holding this control typed as ListView calls the base method
    ''' and skips the flag and the label. The flag does not count nesting, so the first EndUpdate
    ''' clears it even if another BeginUpdate is still open.
    ''' </summary>
    Public Shadows Sub BeginUpdate()
        MyBase.BeginUpdate()
        BeginUpdateTF = True
        ToolLabel1.Text = "리스트를 새로 고치는 중입니다. 잠시 기다려 주세요."
    End Sub

    Public Shadows Sub EndUpdate()
        MyBase.EndUpdate()
        ' Replays the last header sort so rows added in the batch take their sorted place; the
        ' previous sort is reused, not reversed.
        If SelColumnEvent IsNot Nothing And AutoSortEndUpdateTF = True Then
            DF_LIST.fnListViewAutoSort(Me, SelColumnEvent, False)
        End If
        ' Filter values are rebuilt from the rows now visible. No column is passed, so
        ' fnSetFilterData keeps the star on a filtered column.
        If blnFilterUseTF = True Then
            fnSetFilterData()
        End If
        ' Cleared before fnRefreshListData, which only rewrites texts when no update is running.
        BeginUpdateTF = False
        ' After this refresh, ToolLabel1 is overwritten with the found-count text, which replaces
        ' both the wait message and the total just written.
        Call fnRefreshListData()
        ' Label & MenuItem refresh
        ToolLabel1.Text = DF.fnFormatComma(Me.Items.Count, 2, False, False) & "건 검색됨."
    End Sub
#End Region

#Region "itemChecked & itemCheck"
    ' item checked
    Protected Overrides Sub OnItemChecked(ByVal e As System.Windows.Forms.ItemCheckedEventArgs)
        ' During a batch the ItemChecked event is not raised, so subscribers get no per-item
        ' events from fnSelectAll or similar loops.
        If BeginUpdateTF = True Then
            ' do nothing
        Else
            MyBase.OnItemChecked(e)
            ' Counts refresh only when at most one row is selected; a tick made while several rows
            ' are highlighted leaves the labels until the next refresh.
            If Me.SelectedItems.Count <= 1 Then
                Call fnRefreshListData()
            End If
        End If
    End Sub

    ' item CheckEvent
    Protected Overrides Sub OnItemCheck(ByVal e As System.Windows.Forms.ItemCheckEventArgs)
        ' During a batch the base ItemCheck handling and event are skipped as well.
        If BeginUpdateTF = True Then
            ' do nothing
        Else
            MyBase.OnItemCheck(e)
        End If
    End Sub
#End Region

#Region "column size save user ListField"
    '------------------------------------------------------------------------------------------------------
    ' save
    '------------------------------------------------------------------------------------------------------
    Private Sub fnCalculateColumnSize()
        ' Takes the current widths as the baseline, by position in Columns. For example, widths
        ' 100, 150 and 50 give those three entries and MaxColumnWidth 300.
        Dim i As Integer = 0
        ReDim ColumnWidth(Me.Columns.Count)
        MaxColumnWidth = 0
        For Each col As ColumnHeader In Me.Columns
            MaxColumnWidth = MaxColumnWidth + col.Width
            ColumnWidth(i) = col.Width
            i = i + 1
        Next
    End Sub

    ' size changed event
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        If AutoSizeTF = True Then
            If AutoSizeActionTF = True Then
                If MaxColumnWidth > 0 Then
                    ' Column widths set below must not be saved or taken as a new baseline by
                    ' OnColumnWidthChanged.
                    AutoColumnActionTF = False
                    Dim i As Integer = 0
                    Dim listWidth As Integer = 0
                    ' 25 pixels of the control width are kept back from the space the columns
                    ' share.
                    listWidth = Me.Size.Width - 25
                    If listWidth < 0 Then listWidth = 0
                    ' With a baseline of 100, 150 and 50 (300 in all) and a control 625 wide,
                    ' listWidth is 600, so the columns become 200, 300 and 100. At a width of 325,
                    ' listWidth is 300, which is not larger, so the baseline widths come back
                    ' unchanged.
                    If listWidth > MaxColumnWidth Then
                        ' bigger
                        For Each col As ColumnHeader In Me.Columns
                            ' Each column is rounded on its own, so the sum can differ from
                            ' listWidth by a few pixels.
                            col.Width = Math.Round((ColumnWidth(i) / MaxColumnWidth * listWidth))
                            i = i + 1
                        Next
                    Else
                        For Each col As ColumnHeader In Me.Columns
                            col.Width = ColumnWidth(i)
                            i = i + 1
                        Next
                    End If
                    AutoColumnActionTF = True
                End If
            End If
        End If
        ' Base handler runs after the columns are resized.
        MyBase.OnSizeChanged(e)
    End Sub

    ''' <summary>
    ''' Any width change outside the guarded blocks, such as a user dragging a divider, becomes the
    ''' new baseline and is written to the file straight away when saving is on.
    ''' </summary>
    Protected Overrides Sub OnColumnWidthChanged(ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs)
        MyBase.OnColumnWidthChanged(e)
        If AutoColumnActionTF = True Then
            fnCalculateColumnSize()
            If blnListSizeSaveTF = True Then
                fnSaveListViewColumnSize()
            End If
        End If
    End Sub
    '------------------------------------------------------------------------------------------------------
    ' init
    '------------------------------------------------------------------------------------------------------
    Private Sub fnInitListViewColumnSize()
        ' Runs only when the XML file exists; this method never creates it. Errors, such as a list
        ' with no parent form, are swallowed and leave the baseline widths in place.
        Dim dr As DataRow
        Try
            If System.IO.File.Exists(XmlFileName) = True Then
                dsFormSize.ReadXml(XmlFileName)
                Dim iCnt As Integer = 0
                Dim strSelect As String = ""
                ' Rows are picked by the parent form's Name and this control's Name.
                strSelect = "FormName='" & Me.FindForm.Name & "' AND ListName='" & Me.Name & "'"
                Dim rows As DataRow() = dsFormSize.Tables("ListViewSize").Select(strSelect)
                ' The saved widths are read aside, so the baseline stays when their count differs.
                Dim intSavedWidth(rows.Length) As Integer
                For idx As Integer = 0 To rows.Length - 1
                    dr = rows(idx)
                    ' Widths are matched to columns by position, which is the order in which
                    ' fnSaveListViewColumnSize writes them.
                    intSavedWidth(iCnt) = dr("Width")
                    iCnt = iCnt + 1
                Next

                ' insert
                If iCnt > 0 Then
                    ' delete row
                    If iCnt <> Me.Columns.Count Then
                        ' A saved count that differs from the column count means the layout
                        ' changed, so those rows are deleted in memory only and the baseline
                        ' widths stay. The next save rereads the file and replaces them.
                        Dim drows As DataRow() = dsFormSize.Tables("ListViewSize").Select(strSelect)
                        For idx As Integer = 0 To drows.Length - 1
                            dr = drows(idx)
                            dr.Delete()
                        Next
                    Else

                        ' Restart at the first saved width for the column loop.
                        iCnt = 0
                        ' Restored widths must not trigger a save or a new baseline through
                        ' OnColumnWidthChanged for each column.
                        AutoColumnActionTF = False
                        For Each col As ColumnHeader In Me.Columns
                            col.Width = intSavedWidth(iCnt)
                            iCnt = iCnt + 1
                        Next
                        AutoColumnActionTF = True
                        ' The saved widths become the baseline that auto-size scales from.
                        fnCalculateColumnSize()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    '------------------------------------------------------------------------------------------------------
    ' save
    '------------------------------------------------------------------------------------------------------
    Private Sub fnSaveListViewColumnSize()
        ' Writes one row per column for this form and list, then the whole data set back to the
        ' file, so rows for other forms and lists are kept.
        Dim dr As DataRow
        Try
            ' Widths are saved only into an existing file, once fnInitListViewColumnSize has read
            ' it. The file is read again first, so widths saved since by other lists are kept.
            If System.IO.File.Exists(XmlFileName) = True Then
                ' Emptied before the read, so rows already in memory are not added a second time.
                dsFormSize.Tables("ListViewSize").Clear()
                dsFormSize.ReadXml(XmlFileName)
                Dim strSelect As String = ""
                strSelect = "FormName='" & Me.FindForm.Name & "' AND ListName='" & Me.Name & "'"
                ' This list's old rows are removed before its current widths are added.
                Dim rows As DataRow() = dsFormSize.Tables("ListViewSize").Select(strSelect)
                For idx As Integer = 0 To rows.Length - 1
                    dr = rows(idx)
                    dr.Delete()
                Next

                ' inert new
                For Each col As ColumnHeader In Me.Columns
                    ' One row per column in Columns order, the order fnInitListViewColumnSize
                    ' reads them back in.
                    dr = dsFormSize.Tables("ListViewSize").NewRow()
                    With dr
                        .Item("FormName") = Me.FindForm.Name
                        .Item("ListName") = Me.Name
                        .Item("Width") = col.Width
                    End With
                    dsFormSize.Tables("ListViewSize").Rows.Add(dr)
                Next
                dsFormSize.WriteXml(XmlFileName)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "PopMenu Event Function"


    Private Sub OnClickSelectAll(ByVal sender As Object, ByVal e As EventArgs)
        fnSelectAll()
    End Sub

    Private Sub OnClickUnSelectAll(ByVal sender As Object, ByVal e As EventArgs)
        fnSelectAllCancel()
    End Sub

    Private Sub OnClickInvert(ByVal sender As Object, ByVal e As EventArgs)
        fnSelectInvert()
    End Sub

    ''' <summary>
    ''' After confirmation, checked rows are removed in one batch. With the filter on they move to
    ''' lvHideList, where the filter's show-all can bring them back; otherwise they are simply
    ''' removed.
    ''' </summary>
    Private Sub OnClickHide(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcQuestion, "체크된 " & DF.fnFormatComma(Me.CheckedItems.Count, 2, False, False) & "건을 숨기시겠습니까?") = False Then
                ' Cancelling leaves the list unchanged and raises no event.
                Exit Sub
            End If
            ' item
            BeginUpdate()
            ' A snapshot of CheckedItems is walked, because removing items changes the collection
            ' being looped over.
            For Each lvi As ListViewItem In New ArrayList(Me.CheckedItems)
                Me.Items.Remove(lvi)
                If blnFilterUseTF = True Then
                    lvHideList.Items.Add(lvi)
                End If
            Next
            If blnFilterUseTF = True Then
                ' Filter values are rebuilt here, and EndUpdate rebuilds them again without a
                ' column.
                fnSetFilterData()
            End If
        Catch ex As Exception
        Finally
            EndUpdate()
        End Try
        ' Raised after EndUpdate, including when the removal threw, since the Catch swallows the
        ' error.
        RaiseEvent evCheckedItemHide(Me, e)
    End Sub

    ''' <summary>
    ''' Opens the search form modeless for this list.
    ''' </summary>
    Private Sub OnClickFind(ByVal sender As Object, ByVal e As EventArgs)
        Dim frm As New frmVistaListSearch(Me)
        frm.Show()
    End Sub
#End Region

    ''' <summary>
    ''' Runs whenever the popup menu's visibility changes, both when it opens and when it closes.
    ''' The batch means EndUpdate replays the last sort, rebuilds filter data and rewrites the
    ''' header and labels each time.
    ''' </summary>
    Private Sub OnViewMenu(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' item check change
            BeginUpdate()
            ' header top
            Call fnRefreshListData()
        Catch ex As Exception
        Finally
            EndUpdate()
        End Try

    End Sub

    ''' <summary>
    ''' Forwards the Opened event so the host can adjust the menu.
    ''' </summary>
    Private Sub OnPopMenuOpen(ByVal sender As Object, ByVal e As System.EventArgs)
        ' open event raise
        RaiseEvent evPopMenuOpen(sender, e)
    End Sub

#Region "Filter Setting"
    ''' <summary>
    ''' Applies the ViewTF flags in dtColumnData to one column. Rows whose value there is marked
    ''' hidden move to lvHideList; when the header already ends in "*", hidden rows whose value is
    ''' now marked visible come back. A negative index brings every hidden row back.
    ''' </summary>
    Public Sub fnSetFilter(ByVal intColumnIndex As Integer)
        If blnFilterUseTF = False Then
            Exit Sub
        End If
        Dim objKey() As Object = {0, ""}

        Try
            ' Kept off through EndUpdate so filter data is rebuilt only once, after EndUpdate,
            ' with this column marked.
            blnFilterUseTF = False
            Me.BeginUpdate()
            ' Any negative value means show all.
            If intColumnIndex < 0 Then
                ' view all
                For Each lvi As ListViewItem In New ArrayList(lvHideList.Items)
                    lvHideList.Items.Remove(lvi)
                    Me.Items.Add(lvi)
                Next
            Else
                ' hide action
                For Each lvi As ListViewItem In New ArrayList(Me.Items)
                    objKey(0) = intColumnIndex
                    objKey(1) = lvi.SubItems(intColumnIndex).Text
                    ' A value with no row in dtColumnData leaves its row visible.
                    If dtColumnData.Rows.Contains(objKey) Then
                        If dtColumnData.Rows.Find(objKey).Item("ViewTF") = False Then
                            Me.Items.Remove(lvi)
                            lvHideList.Items.Add(lvi)
                        End If
                    End If
                Next

                ' unhide action
                If Strings.Right(Columns(intColumnIndex).Text, 1) = "*" Then
                    ' Hidden rows are rechecked only on a column already marked with "*"; a hidden
                    ' row whose value has no entry stays hidden.
                    For Each lvi As ListViewItem In New ArrayList(lvHideList.Items)
                        objKey(0) = intColumnIndex
                        objKey(1) = lvi.SubItems(intColumnIndex).Text
                        If dtColumnData.Rows.Contains(objKey) = True Then
                            If dtColumnData.Rows.Find(objKey).Item("ViewTF") = True Then
                                lvHideList.Items.Remove(lvi)
                                Me.Items.Add(lvi)
                            End If
                        End If
                    Next
                End If

            End If

            ' Action down
            Me.EndUpdate()
            blnFilterUseTF = True
            ' Rebuilds the values with this column marked and its hidden values listed as hidden.
            fnSetFilterData(intColumnIndex)
            ' complit column click hide
            RaiseEvent evFliterComplite(Me, (New EventArgs))
        Catch ex As Exception
            ' Errors go back to the caller; one raised before the flag is restored leaves
            ' filtering off.
            Throw ex
        Finally
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds dtColumnData from scratch. Each column gets one row per distinct cell text among
    ''' visible rows, marked visible with its count, and every header loses its stars. The excepted
    ''' column then gets a "*" and the texts of hidden rows in that column. For example, visible A,
    ''' A, B and hidden C in column 2 give (2, A, True, 2), (2, B, True, 1) and (2, C, False, 1).
    ''' </summary>
    Private Sub fnSetFilterData(Optional ByVal intExceptColumn As Integer = -1)


        If blnFilterUseTF = False Then
            Exit Sub
        End If

        Dim objKey() As Object = {0, ""}

        ' Without a column given (a batch update ending), the starred column keeps its star and its
        ' hidden values while rows are hidden, so the filter can still bring them back.
        If intExceptColumn < 0 AndAlso lvHideList.Items.Count > 0 Then
            For Each col As ColumnHeader In Columns
                ' When several headers carry a star, the last one in Columns order is used.
                If col.Text.EndsWith("*") Then intExceptColumn = col.Index
            Next
        End If

        dtColumnData.Rows.Clear()
        Try
            For i As Integer = 0 To Columns.Count - 1
                ' view data
                For Each lvi As ListViewItem In Items
                    objKey(0) = i
                    objKey(1) = lvi.SubItems(i).Text
                    If (dtColumnData.Rows.Contains(objKey) = False) Then
                        Dim dr As System.Data.DataRow = dtColumnData.NewRow
                        dr("ColumnIndex") = i
                        dr("FiledText") = lvi.SubItems(i).Text
                        dr("ViewTF") = True
                        dr("ColumnDiv") = "B"
                        dr("Count") = 1
                        dtColumnData.Rows.Add(dr)
                    Else
                        Dim dr As System.Data.DataRow = dtColumnData.Rows.Find(objKey)
                        dr("Count") = dr("Count") + 1
                    End If
                Next

                ' TrimEnd removes every trailing star, so repeated rebuilds never stack them.
                Columns(i).Text = Columns(i).Text.TrimEnd(New Char() {"*"c})  ' * 제거
            Next

            ' current clicked exep
            If intExceptColumn >= 0 Then
                Columns(intExceptColumn).Text = Columns(intExceptColumn).Text & "*"  ' 이벤트가 발생한 컬럼
                ' HideItems
                For Each lvi As ListViewItem In lvHideList.Items
                    objKey(0) = intExceptColumn
                    objKey(1) = lvi.SubItems(intExceptColumn).Text
                    ' A hidden value that also appears in a visible row only raises that row's
                    ' count and stays marked visible.
                    If dtColumnData.Rows.Contains(objKey) = False Then
                        Dim dr As System.Data.DataRow = dtColumnData.NewRow
                        dr("ColumnIndex") = intExceptColumn
                        dr("FiledText") = lvi.SubItems(intExceptColumn).Text
                        dr("ViewTF") = False
                        dr("ColumnDiv") = "B"
                        dr("Count") = 1
                        dtColumnData.Rows.Add(dr)
                    Else
                        Dim dr As System.Data.DataRow = dtColumnData.Rows.Find(objKey)
                        dr("Count") = dr("Count") + 1
                    End If
                Next
            End If
        Catch ex As Exception
        Finally

        End Try
    End Sub

    Private Sub VistaList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F opens the search form only when the finder is enabled; Ctrl+C copies the selected
        ' rows.
        If e.Control = True Then
            If e.KeyCode = Keys.F Then
                ' CTRL ( + F ) 
                If blnFinderUseTF = True Then
                    Dim frm As New frmVistaListSearch(Me)
                    frm.Show()
                End If
            ElseIf e.KeyCode = Keys.C Then
                ' Clip board copy
                If Me.Items.Count > 0 And Me.SelectedItems.Count > 0 Then
                    ' Builds tab-separated text with one line per selected row, each cell followed
                    ' by a tab, so every line ends with a tab before the CRLF.
                    Dim clip_text As String = ""

                    For Each lvi As ListViewItem In Me.SelectedItems
                        ' Stops at the shorter of the column count and the row's subitems; for
                        ' example, 5 columns and 3 subitems copy cells 0 to 2.
                        For i As Integer = 0 To Math.Min(Me.Columns.Count - 1, lvi.SubItems.Count - 1)
                            clip_text = clip_text & lvi.SubItems(i).Text & vbTab
                        Next
                        clip_text = clip_text & vbCrLf
                    Next

                    ' Puts the built text on the clipboard.
                    Clipboard.SetDataObject(clip_text)
                End If
            End If
        End If
    End Sub


End Class
