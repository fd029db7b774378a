''' <summary>
''' A drop-down style filter for one column of a VistaGrid, working on the per-value table the grid
''' passes in. That table holds rows with ColumnIndex, FiledText, Count and ViewTF. On load, and on
''' each search, fnUpdateList lists this column's distinct values with their counts, plus a
''' select-all row and an empty-value row. OK writes each listed item's check state back into ViewTF
''' and asks the grid to refilter. Reset marks the listed values visible, and the sort buttons
''' delegate to the grid. The form closes as soon as it loses activation.
''' </summary>
Public Class frmVistaGridFilter
    Dim lvTarget As VistaGrid
    Dim intColumnIndex As Integer
    Dim dtColumnData As DataTable
    ''' <summary>
    ''' Stays False during the first fill so that setting Checked while loading is ignored by
    ''' lvList_ItemCheck. It is never reset, so later refreshes do reach that handler.
    ''' </summary>
    Dim blnFormLoadedTF As Boolean = False
    Dim blnSizeTF As Boolean = False

    Private Sub fnUpdateList(Optional ByVal strKeyword As String = "")
        Dim blnEmptyDataTF As Boolean = False
        Dim blnEmptyDataViewTF As Boolean = False
        Dim blnCheckedAllTF As Boolean = True
        Dim intAllCount As Integer = 0

        Try
            With lvList
                .BeginUpdate()
                .Items.Clear()
                If strKeyword.Length = 0 Then
                    ' Sums Count over every value of this column for the select-all row's total,
                    ' e.g. counts 3, 5 and 2 give 10.
                    For Each aRow As DataRow In dtColumnData.Select("ColumnIndex=" & intColumnIndex, "FiledText")
                        intAllCount += aRow("Count")
                    Next
                    Dim nItem As ListViewItem = .Items.Add("(모두선택)", 0)
                    nItem.UseItemStyleForSubItems = False
                    nItem.Tag = New MyCode("(모두선택)", "A", intAllCount)
                    nItem.SubItems.Add(DF.fnFormatComma(intAllCount, 2, False, False)).ForeColor = Color.Blue
                    nItem = Nothing
                End If
                ' intAllCount is reused from here on to hold the count of the empty value.
                intAllCount = 0
                For Each bRow As DataRow In dtColumnData.Select("ColumnIndex=" & intColumnIndex, "FiledText")
                    If strKeyword.Length = 0 Or InStr(bRow("FiledText").ToString, strKeyword) > 0 Then
                        ' The empty value is held back and appended as the last row instead of
                        ' sorting first.
                        If bRow("FiledText").ToString.Length = 0 Then
                            blnEmptyDataTF = True
                            blnEmptyDataViewTF = bRow("ViewTF")
                            intAllCount = bRow("Count")
                        Else
                            Dim nItem As ListViewItem = .Items.Add(bRow("FiledText").ToString, 0)
                            nItem.UseItemStyleForSubItems = False
                            nItem.Tag = New MyCode(bRow("FiledText").ToString, "B", bRow("Count"))
                            nItem.Checked = bRow("ViewTF")
                            nItem.SubItems.Add(DF.fnFormatComma(bRow("Count"), 2, False, False)).ForeColor = Color.Blue
                            nItem = Nothing
                        End If
                    End If
                    ' Checked over every value of the column, not just keyword matches, so
                    ' select-all and Reset reflect the whole column.
                    If bRow("ViewTF") = False Then
                        blnCheckedAllTF = False
                    End If
                Next
                If blnEmptyDataTF Then
                    Dim nItem As ListViewItem = .Items.Add("(필드 값 없음)", 0)
                    nItem.Tag = New MyCode("", "B", intAllCount)
                    nItem.Checked = blnEmptyDataViewTF
                    nItem.SubItems.Add(DF.fnFormatComma(intAllCount, 2, False, False)).ForeColor = Color.Blue
                    nItem = Nothing
                End If
                ' Only the "(모두선택)" row, added when there is no keyword, carries the all-checked state.
                If strKeyword.Length = 0 Then .Items(0).Checked = blnCheckedAllTF
                ' Reset is only useful when at least one value of the column is hidden.
                btnInit.Enabled = Not blnCheckedAllTF
                .EndUpdate()
                blnFormLoadedTF = True
            End With
        Catch ex As Exception
        Finally
        End Try
    End Sub

    Private Sub frmVistaListFilter_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strKey(1) As Object
        strKey(0) = 0   '캐스팅
        strKey(1) = ""  '캐스팅

        Dim nItem As ListViewItem
        ' Only items currently listed are written back, so values hidden by a keyword keep their
        ' ViewTF. The key pairs ColumnIndex with the item text, and Rows.Contains/Find need a
        ' two-column primary key in that order. The select-all row's text normally matches no row
        ' and is skipped. The empty-value row's tag text "" maps to the empty FiledText row.
        For Each nItem In lvList.Items
            strKey(0) = intColumnIndex
            strKey(1) = MyCode.fnCtype(nItem.Tag).fnText
            If dtColumnData.Rows.Contains(strKey) Then
                dtColumnData.Rows.Find(strKey).Item("ViewTF") = nItem.Checked
            End If
        Next

        '데이터 변경처리
        lvTarget.fnSetFilter(intColumnIndex)
        Me.Close()
    End Sub

    Private Sub btnOrderDownToUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrderDownToUp.Click
        ' The two sort buttons differ only in the third argument passed to fnSortByColumnIndex.
        lvTarget.fnSortByColumnIndex(intColumnIndex, False, True)
        Me.Close()
    End Sub

    Private Sub btnOrderUpToDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrderUpToDown.Click
        lvTarget.fnSortByColumnIndex(intColumnIndex, False, False)
        Me.Close()
    End Sub

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        Dim strKey(1) As Object
        strKey(0) = 0   '캐스팅
        strKey(1) = ""  '캐스팅

        Dim nItem As ListViewItem
        ' Like OK, this touches only listed items, but it forces them visible and then calls
        ' fnSetFilter with -1 instead of this column's index.
        For Each nItem In lvList.Items
            strKey(0) = intColumnIndex
            strKey(1) = MyCode.fnCtype(nItem.Tag).fnText
            If dtColumnData.Rows.Contains(strKey) Then
                dtColumnData.Rows.Find(strKey).Item("ViewTF") = True
            End If
        Next

        '데이터 변경처리
        lvTarget.fnSetFilter(-1)
        Me.Close()
    End Sub

    Public Sub New(ByVal Tartget As VistaGrid, ByVal ColumnIndex As Integer, ByVal ColumnData As DataTable)
        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        lvTarget = Tartget
        intColumnIndex = ColumnIndex
        dtColumnData = ColumnData

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
    End Sub


    Private Sub frmVistaListFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fnUpdateList("")
    End Sub

    Private Sub lvList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvList.ItemCheck
        If blnFormLoadedTF = False Then
            Exit Sub
        End If
        ' The tag test separates the select-all row from an ordinary value that sits at index 0
        ' when a keyword search left select-all out. e.CurrentValue is the state before the click,
        ' so a checked select-all being unchecked clears every other row, and otherwise checks
        ' them.
        If e.Index = 0 AndAlso MyCode.fnCtype(lvList.Items(0).Tag)(0) = "A" Then
            '첫번째는 전체체크
            lvList.BeginUpdate()
            Dim i As Integer
            For i = 1 To lvList.Items.Count - 1
                If e.CurrentValue = CheckState.Checked Then
                    lvList.Items(i).Checked = False
                Else
                    lvList.Items(i).Checked = True
                End If
            Next
            lvList.EndUpdate()
        End If

    End Sub

    Private Sub lbl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            blnSizeTF = True
        End If
    End Sub

    Private Sub lbl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseUp
        blnSizeTF = False
    End Sub

    Private Sub lbl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl.MouseLeave
        ' Leaving the label ends the drag, so resizing stops if the cursor outruns the label.
        blnSizeTF = False
    End Sub

    Private Sub lbl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseMove
        If blnSizeTF Then
            ' Dragging the label puts the form's bottom-right corner at the cursor. With the form
            ' at (100,200) and the cursor at (400,550), the size becomes 300 by 350.
            Me.Size = New System.Drawing.Size(System.Windows.Forms.Cursor.Position.X - Me.Location.X, System.Windows.Forms.Cursor.Position.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub lvList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.Resize
        ' Keeps the first column filling the list, leaving 75 pixels for the count column and
        ' borders.
        ch1.Width = lvList.Width - 75
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.evKeyEnter
        fnUpdateList(txtKeyword.Text)
    End Sub

    Private Sub txtKeyword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.Enter
        ' While the keyword box has focus, Enter must not trigger OK, so the search can run
        ' instead. AcceptButton is restored on Leave.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtKeyword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.Leave
        Me.AcceptButton = btnOK
    End Sub

    Private Sub btnSearch_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        fnUpdateList(txtKeyword.Text)
    End Sub
End Class
