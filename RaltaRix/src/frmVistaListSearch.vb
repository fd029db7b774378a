''' <summary>
''' Searches the columns of the VistaList given to the constructor, which is kept in lvTarget and
''' changed in place. The next and previous buttons read the radio group. Value "1" removes every
''' row with no matching column and closes the form. Value "2" selects the next or previous matching
''' row and scrolls it into view. Each search clears all selections first, so a repeated search
''' starts again from one end.
''' </summary>
Public Class frmVistaListSearch
    Dim lvTarget As VistaList


    Public Sub New(ByVal lvList As VistaList)

        ' 이 호출은 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        lvTarget = lvList
    End Sub

    ''' <summary>
    ''' Starts at the row after the first selected row when intStep is 1, or the row before it when
    ''' intStep is -1. With 10 rows and row 3 selected, a forward search scans rows 4 to 9. A row
    ''' matches when any of its columns contains the keyword.
    ''' </summary>
    Private Sub fnFind_Search(ByVal intStep As Integer)
        Dim intStart As Integer = -1, intEnd As Integer = -1
        Dim itmTarget As ListViewItem
        Dim lvsTarget As ListViewItem.ListViewSubItem
        Dim bolFind As Boolean = False

        Try
            If intStep > 0 Then
                If lvTarget.SelectedItems.Count > 0 Then intStart = lvTarget.SelectedItems.Item(0).Index + 1 Else intStart = 0
                intEnd = lvTarget.Items.Count - 1
            Else
                If lvTarget.SelectedItems.Count > 0 Then intStart = lvTarget.SelectedItems.Item(0).Index - 1 Else intStart = lvTarget.Items.Count - 1
                intEnd = 0
            End If

            ' Clearing the selection also makes the recursive retry start at row 0 or at the last
            ' row.
            For Each itmTarget In lvTarget.Items
                itmTarget.Selected = False
            Next

            ' If the selected row is already at the end in the search direction, this range is
            ' empty and the restart prompt follows.
            For intFind As Integer = intStart To intEnd Step intStep
                For intIdx As Integer = 0 To lvTarget.Columns.Count - 1
                    lvsTarget = lvTarget.Items(intFind).SubItems(intIdx)
                    If InStr(lvsTarget.Text, txtKeyword.Text) > 0 Then
                        intStart = intFind
                        bolFind = True
                        Exit For
                    End If
                    lvsTarget = Nothing
                Next
                If bolFind Then Exit For
            Next

            If bolFind Then
                lvTarget.Items(intStart).Selected = True
                lvTarget.EnsureVisible(intStart)
            Else
                If intStep > 0 Then
                    ' Recurses only when the user agrees, so each wrap-around needs a
                    ' confirmation.
                    If fnMessageBox(DF.MessageType.MsgEtcQuestion, "마지막까지 검색하였습니다. 처음부터 다시 검색하시겠습니까?") Then fnFind_Search(intStep)
                Else
                    If fnMessageBox(DF.MessageType.MsgEtcQuestion, "처음까지 검색하였습니다. 마지막부터 다시 검색하시겠습니까?") Then fnFind_Search(intStep)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub fnFind_Filter()
        Dim intIdx As Integer
        Dim bolFind As Boolean

        Try

            ' Walks backwards so RemoveAt never shifts indexes still to be visited.
            For intIdx = lvTarget.Items.Count - 1 To 0 Step -1
                bolFind = False

                ' Each row needs a subitem for every column, or the indexer throws and the catch
                ' shows the error.
                For intSubIdx As Integer = 0 To lvTarget.Columns.Count - 1
                    Dim lvsTarget As ListViewItem.ListViewSubItem = lvTarget.Items(intIdx).SubItems(intSubIdx)
                    If InStr(lvsTarget.Text, txtKeyword.Text) > 0 Then
                        bolFind = True
                        Exit For
                    End If
                    lvsTarget = Nothing
                Next

                If bolFind = False Then
                    lvTarget.Items.RemoveAt(intIdx)
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub frmVistaListSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the search window above the list while the user steps through matches.
        Me.TopMost = True
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Select Case DF.fnGetRadioValue(rdoDiv)
            Case "1"
                fnFind_Filter()
                Me.Close()
            Case "2"
                fnFind_Search(1)
        End Select
    End Sub

    Private Sub btnPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPre.Click
        Select Case DF.fnGetRadioValue(rdoDiv)
            Case "1"
                fnFind_Filter()
                Me.Close()
            Case "2"
                fnFind_Search(-1)
        End Select
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
