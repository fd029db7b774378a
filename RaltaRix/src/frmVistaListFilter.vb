''' <summary>
''' A checkbox filter popup for one column of a VistaList, fed by a shared DataTable with one row
''' per distinct value (ColumnIndex, FiledText, Count, ViewTF). fnUpdateList fills lvList from that
''' table, and a keyword search rebuilds it with only the matching values. OK copies each item's
''' tick back into ViewTF and then asks the target list to apply the filter. The sort and reset
''' buttons call the target list directly. Every button, and any loss of focus, closes the form.
''' </summary>
Public Class frmVistaListFilter

    Dim lvTarget As VistaList
    Dim intColumnIndex As Integer
    Dim dtColumnData As DataTable
    Dim blnFormLoadedTF As Boolean = False
    Dim blnSizeTF As Boolean = False
    ''' <summary>
    ''' Rebuilds lvList from this column's rows, sorted by FiledText. With no keyword, a select-all
    ''' row comes first and carries the summed Count: counts 3, 5 and 2 give 10. An empty FiledText
    ''' value is held back and added last under its own label.
    ''' </summary>
    Private Sub fnUpdateList(Optional ByVal strKeyword As String = "")

        Dim strValue As String
        Dim intCount As Integer = 0
        Dim blnShowNoneValue As Boolean = False
        Dim blnShowNoneValueInCheckStatus As Boolean = False
        Dim blnAllSelectedCheck As Boolean = True

            Try
                lvList.BeginUpdate()
                lvList.Items.Clear()

                If strKeyword.Length = 0 Then
                For Each row As DataRow In dtColumnData.Select("ColumnIndex=" & intColumnIndex, "FiledText")
                    intCount += row("Count")
                Next
                With lvList.Items.Add("(모두선택)", 0)
                    .UseItemStyleForSubItems = False
                    .Tag = New MyCode("(모두선택)", New Object() {"A", intCount})
                    .SubItems.Add(DF.fnFormatComma(intCount, 2, False, False)).ForeColor = Color.Blue
                End With
            End If

            ' The total was already shown, so intCount is reused to hold only the empty value's
            ' count.
            intCount = 0
            For Each row As DataRow In dtColumnData.Select("ColumnIndex=" & intColumnIndex, "FiledText")
                    If strKeyword.Length = 0 Or (InStr(row("FiledText").ToString(), strKeyword) > 0) Then  'matach search keyword or all data
                    If row("FiledText").ToString().Length = 0 Then 'if none value then add last
                        blnShowNoneValue = True
                        blnShowNoneValueInCheckStatus = row("ViewTF")
                        intCount = row("Count")
                    Else
                        With lvList.Items.Add(row("FiledText").ToString(), 0) : .UseItemStyleForSubItems = False
                            .Tag = New MyCode(row("FiledText").ToString(), New Object() {"B", row("Count")})
                            .Checked = row("ViewTF")
                            .SubItems.Add(DF.fnFormatComma(row("Count"), 2, False, False)).ForeColor = Color.Blue
                        End With
                    End If
                End If
                    ' This runs for every row of the column, including ones hidden by the keyword.
                    ' Any unticked value therefore leaves select-all unticked and enables btnInit.
                    If row("ViewTF") = False Then blnAllSelectedCheck = False
                Next

            'add none field value
            If blnShowNoneValue Then
                With lvList.Items.Add("(필드 값 없음)", 0)
                    ' The tag text is "", so OK's key lookup finds the empty-FiledText row even
                    ' though the item shows a label.
                    .Tag = New MyCode("", New Object() {"B", intCount})
                    .Checked = blnShowNoneValueInCheckStatus
                    .SubItems.Add(DF.fnFormatComma(intCount, 2, False, False)).ForeColor = Color.Blue
                End With
            End If

            'set all selected to checkbox
            If strKeyword.Length = 0 AndAlso lvList.Items.Count > 0 Then lvList.Items(0).Checked = blnAllSelectedCheck

                btnInit.Enabled = Not blnAllSelectedCheck

                lvList.EndUpdate()
            ' This is set only after the first build, so ticks applied while loading don't trigger
            ' the select-all cascade in lvList_ItemCheck.
            blnFormLoadedTF = True

            Catch Ex As Exception

            Finally

        End Try
    End Sub

    ''' <summary>
    ''' Clicking outside the popup closes it, and any tick changes are lost without touching ViewTF.
    ''' </summary>
    Private Sub frmVistaListFilter_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The key is (ColumnIndex, FiledText), so Rows.Contains and Rows.Find need the table's
        ' primary key to be those two columns in that order. The select-all row's label has no
        ' matching row and is skipped. Values left out by a keyword search keep their stored
        ' ViewTF.
        Dim CheckPk(1) As Object : CheckPk(0) = 0 : CheckPk(1) = ""
        For Each aItem As ListViewItem In lvList.Items
            CheckPk(0) = intColumnIndex : CheckPk(1) = MyCode.fnCtype(aItem.Tag).fnText
            If dtColumnData.Rows.Contains(CheckPk) Then
                dtColumnData.Rows.Find(CheckPk)("ViewTF") = aItem.Checked
            End If
        Next
        ' Called after every ViewTF has been written, so the filter sees the new states.
        lvTarget.fnSetFilter(intColumnIndex)
        Me.Close()

    End Sub

    Private Sub btnOrderDownToUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderDownToUp.Click

        ' The two sort buttons differ only in the third argument.
        lvTarget.fnSortByColumnIndex(intColumnIndex, False, True)
        Me.Close()

    End Sub

    Private Sub btnOrderUpToDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderUpToDown.Click

        lvTarget.fnSortByColumnIndex(intColumnIndex, False, False)
        Me.Close()

    End Sub

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click

        lvTarget.fnSetFilter(-1)
        Me.Close()

    End Sub

    Public Sub New(ByVal Tartget As VistaList, ByVal ColumnIndex As Integer, ByVal ColumnData As DataTable)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        lvTarget = Tartget
        intColumnIndex = ColumnIndex
        dtColumnData = ColumnData
    End Sub


    Private Sub frmVistaListFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        fnUpdateList()

    End Sub

    Private Sub lvList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lvList.ItemCheck

        If blnFormLoadedTF = False Then Exit Sub
        ' ItemCheck fires before the box changes, so CurrentValue is the old state. Unticking the
        ' "(모두선택)" row (code "A", not listed after a keyword search) clears every value and
        ' ticking it sets them all.
        If e.Index = 0 AndAlso MyCode.fnCtype(lvList.Items(0).Tag)(0) = "A" Then

            lvList.BeginUpdate()
            ' Starts at 1 to skip the select-all row. These changes raise ItemCheck again, but
            ' with e.Index above 0, so they don't cascade.
            For intReversIDX As Integer = 1 To lvList.Items.Count - 1
                If e.CurrentValue = CheckState.Checked Then
                    lvList.Items(intReversIDX).Checked = False
                Else
                    lvList.Items(intReversIDX).Checked = True
                End If
            Next
            lvList.EndUpdate()
        End If

    End Sub

    Private Sub lbl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then blnSizeTF = True

    End Sub

    Private Sub lbl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseUp

        blnSizeTF = False

    End Sub

    Private Sub lbl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl.MouseLeave

        blnSizeTF = False

    End Sub

    Private Sub lbl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl.MouseMove

        ' Sets the form's size to the cursor's screen position minus the form's top-left corner,
        ' so lbl works as a drag grip at the bottom-right.
        If blnSizeTF Then Me.Size = New Size(System.Windows.Forms.Cursor.Position.X - Me.Location.X, System.Windows.Forms.Cursor.Position.Y - Me.Location.Y)

    End Sub

    Private Sub lvList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.Resize

        ' Keeps ch1 filling the list width less a fixed 75 pixels.
        ch1.Width = lvList.Width - 75

    End Sub

    ''' <summary>
    ''' Pressing Enter in txtKeyword raises evKeyEnter and runs the same search as btnSearch.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKeyword.evKeyEnter

        fnUpdateList(txtKeyword.Text)

    End Sub

#Region "Public Control..."

    Private Sub txtKeyword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.Enter


        'key 를 인식 못하는 경우 발생 단 한번!!! 이때를 대비함.

        Me.AcceptButton = Nothing

    End Sub

    ''' <summary>
    ''' Enter goes back to triggering OK once the keyword box loses focus.
    ''' </summary>
    Private Sub txtKeyword_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.Leave

        Me.AcceptButton = btnOK

    End Sub

#End Region

    Private Sub btnSearch_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        fnUpdateList(txtKeyword.Text)
    End Sub
End Class
