' Sets up a form whose grid gets its text columns when a button is pressed and takes
' spreadsheet-style keyboard editing: Ctrl+V spreads clipboard text across rows and visible
' columns, adding rows when needed, and Delete or Backspace blanks the selected cells. The edit,
' remove and key handlers are shared by dgvList and VistaGrid1, so each one works through its
' sender or event data rather than a fixed grid. Other handlers call DF.fnViewWebPageMap, turn
' Enter in a combo box into a Tab, and let the user pick a text file, which is read to its end,
' and then a folder.
Partial Public Class frm0AllControl
    Inherits System.Windows.Forms.Form

    Public WithEvents Button23 As System.Windows.Forms.Button
    Public WithEvents btnExcel As System.Windows.Forms.Button
    Public WithEvents Button24 As System.Windows.Forms.Button
    Public WithEvents Button25 As System.Windows.Forms.Button
    Public WithEvents Button26 As System.Windows.Forms.Button
    Public WithEvents imgList16_16 As System.Windows.Forms.ImageList

    Private Sub btnZip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZip.Click
    End Sub
    ''' <summary>
    ''' Grid columns are built only when this button is pressed; the form's Load handler leaves the
    ''' grid as the designer made it.
    ''' </summary>
    Private Sub VistaButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInitGrid.Click
        fnInitGridView()
    End Sub
    ''' <summary>
    ''' Adds ItemText, QstText and QstIdx in that order through the grid's fnColumnsAddTextBox, with
    ''' QstIdx given an empty header.
    ''' </summary>
    Private Sub fnInitGridView()
        dgvList.fnColumnsAddTextBox("ItemText", "검사항목", 100, DataGridViewContentAlignment.MiddleLeft, VistaGrid.Format.Nomal, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic)
        dgvList.fnColumnsAddTextBox("QstText", "문항", 200, DataGridViewContentAlignment.MiddleLeft, VistaGrid.Format.Nomal, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic)
        dgvList.fnColumnsAddTextBox("QstIdx", "", 0, DataGridViewContentAlignment.MiddleCenter, VistaGrid.Format.Nomal, True, 1000, 20, DataGridViewAutoSizeColumnMode.NotSet, DataGridViewColumnSortMode.Automatic)
    End Sub
    ''' <summary>
    ''' Either grid can raise this; e.ColumnIndex picks the branch, with columns 0 and 1 sharing one
    ''' and column 4 another, and any other column doing nothing.
    ''' </summary>
    Private Sub dgvList_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellEndEdit, VistaGrid1.CellEndEdit
        Dim dt As New DataTable
        Select Case e.ColumnIndex
            Case 0, 1   '검사항목

            Case 4

        End Select
    End Sub

    Private Sub dgvList_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvList.CellBeginEdit, VistaGrid1.CellBeginEdit
        Select Case e.ColumnIndex
            Case 0
            Case 1
        End Select
    End Sub

    Private Sub dgvList_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvList.RowsRemoved, VistaGrid1.RowsRemoved

    End Sub
    Private Sub dgvList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvList.KeyDown, VistaGrid1.KeyDown
        ' The cast lets one handler serve both grids, and it assumes the sender is a DataGridView.
        Dim so As DataGridView = CType(sender, DataGridView)
        ' Only V is acted on while Ctrl is held; any other Ctrl combination falls through to the
        ' Delete check below.
        If e.Control Then
            If e.KeyCode = Keys.V Then ' 붙여넣기(Paste)
                Dim buffer As String = ""
                Dim rowIndex As Integer = 0
                Dim colIndex As Integer = 0
                Dim CurColumn As Integer = 0
                ' Pasting starts at the first entry of SelectedCells; with no selection the
                ' handler returns before reading the clipboard.
                If so.SelectedCells.Count > 0 Then
                    rowIndex = so.SelectedCells.Item(0).RowIndex
                    colIndex = so.SelectedCells.Item(0).ColumnIndex
                Else
                    Exit Sub
                End If
                buffer = Clipboard.GetText()
                ' Rows are added only when the pasted lines run past the end. Example: start row
                ' 3, four pieces, the last blank, 5 rows: 3 + 4 - 1 = 6 > 5, so 6 - 5 = 1 row is
                ' added, giving 6 rows. The last piece gets a row of its own only when it is not
                ' blank; clipboard text usually ends with a line break, leaving it blank.
                Dim lines As String() = buffer.Split(vbCrLf)
                Dim rowsNeeded As Integer = rowIndex + lines.Length - 1
                If lines(lines.Length - 1).Trim.Length > 0 Then rowsNeeded += 1
                If rowsNeeded > so.Rows.Count Then
                    so.Rows.Add(rowsNeeded - so.Rows.Count)
                End If
                ' Each line fills one row, starting again at colIndex; a blank line writes nothing
                ' but still advances rowIndex, so the grid row it lands on is left as it was.
                For Each line As String In lines
                    CurColumn = colIndex
                    If line.Trim.Length > 0 Then
                        Dim cels As String() = line.Split(vbTab)
                        For Each cel As String In cels
                            Dim r As DataGridViewRow = so.Rows(rowIndex)
                            ' Example: pasting a line with pieces a, b and c at column 0, where
                            ' columns 0 and 1 are visible and column 2 is hidden, puts a in column
                            ' 0 and b in column 1. The next step then finds no visible column
                            ' after 1 and sets CurColumn to 3, so c is dropped here.
                            If CurColumn < so.ColumnCount Then
                                If so.Columns(CurColumn).Visible Then
                                    r.Cells(CurColumn).Value = cel.Trim()
                                End If
                            Else
                                Exit For
                            End If
                            ' Moves right to the first visible column after the current one. If
                            ' there is none, the column index moves past the last column, so the
                            ' remaining pieces are dropped.
                            Dim prevColumn As Integer = CurColumn
                            CurColumn = so.ColumnCount
                            For i As Integer = prevColumn + 1 To so.ColumnCount - 1
                                If so.Columns(i).Visible Then
                                    CurColumn = i
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                    rowIndex += 1
                Next
            End If
        End If
        ' This check sits outside the Ctrl branch, so Delete or Backspace clears every selected
        ' cell to an empty string whether or not Ctrl is held.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then ' 삭제(Delete, Backspace)
            For Each cell As DataGridViewCell In so.SelectedCells
                cell.Value = ""
            Next
        End If
    End Sub
    Private Sub btnMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap.Click
        DF.fnViewWebPageMap("주소")
    End Sub
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' KeyData equals Enter only when no modifier is held, so Shift+Enter passes through.
        ' Setting Handled keeps the combo box from acting on the Enter itself, and the sent Tab
        ' moves focus on.
        If e.KeyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If

    End Sub
    Private Sub btnFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFont.Click, Button2.Click

    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fopDlg As New OpenFileDialog
        Dim strFileName As String = ""

        fopDlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        fopDlg.Filter = "텍스트 파일 (*.txt)|*.txt|모든 파일 (*.*)|*.*"
        If fopDlg.ShowDialog() = DialogResult.OK Then
            strFileName = fopDlg.FileName
        End If
        ' strFileName stays empty when the dialog is cancelled, so the file is opened only after
        ' OK.
        If strFileName.Length > 0 Then
            Using oTextFile As New System.IO.StreamReader(strFileName)
                Dim Line As String
                ' Lines are read until ReadLine returns Nothing at the end of the file, and none
                ' of them is kept.
                Do
                    Line = oTextFile.ReadLine
                Loop While Not Line Is Nothing
                oTextFile.Close()
            End Using
        End If

        ' The folder dialog opens after the file step, whether or not a file was picked.
        Dim folderDlg As New FolderBrowserDialog()
        If folderDlg.ShowDialog = DialogResult.OK Then

        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

    End Sub

    Private Sub frm0AllControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub


    Private Sub PriviNixColorSelecter21_evColorChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles PriviNixColorSelecter21.evColorChange


    End Sub

    Private Sub PriviNixColorSelecter22_evColorChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles PriviNixColorSelecter22.evColorChange


    End Sub


End Class
