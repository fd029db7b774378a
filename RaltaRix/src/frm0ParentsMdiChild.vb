''' <summary>
''' Restores and saves a child window's position, size and a maximized flag through FormSize.xml in
''' the application's XML folder. On load it applies this form's saved row, removes that row and
''' writes the file back. On closing it reads the file again, replaces this form's row with the
''' current bounds and writes it once more. The MaxForm flag is a single value shared by every form
''' using the file, so the last window closed decides whether the next one opens maximized. Neither
''' handler creates the file, and both swallow every error.
''' </summary>
Public Class frm0ParentsMdiChild

    Dim dsFormSize As New DataSet("FormConfig")
    Dim XmlFileName As String = Application.StartupPath & "\XML\FormSize.xml"

    '조회해온 디비값을 담고있는 데이터테이블을 미리 선언해놓음(버튼 핸들링 용도)
    Friend dtDataTable As New DataTable

    '자식폼의 로드 완료를 체크합니다.(접근가능한 시점이되면 true로 설정해준다.)
    Friend blnFormLoadComplete As Boolean = False

    Private Sub frm1MdiChildeParent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then

        Else
            Try
                If IO.File.Exists(XmlFileName) Then
                    dsFormSize.ReadXml(XmlFileName)
                    ' When the flag is 1, the saved bounds rows are neither applied nor deleted.
                    If dsFormSize.Tables("MaxForm").Rows(0).Item(0) = 1 Then
                        Me.WindowState = FormWindowState.Maximized
                    Else

                        For Each dtRow As DataRow In dsFormSize.Tables("FormSize").Select("FormName='" & Me.Name & "'")
                            ' Both coordinates must be positive, so a saved X of 0 with a Y of 50
                            ' leaves the designer location in place; size follows the same rule.
                            If dtRow.Item("LocationX") > 0 And dtRow.Item("LocationY") > 0 Then
                                Me.Location = New Point(dtRow.Item("LocationX"), dtRow.Item("LocationY"))
                            End If
                            If dtRow.Item("SizeWidth") > 0 And dtRow.Item("SizeHeight") > 0 Then
                                Me.Size = New Size(dtRow.Item("SizeWidth"), dtRow.Item("SizeHeight"))
                            End If
                            ' Because the applied row is deleted before writing, the file keeps no
                            ' entry for this form until it closes again.
                            dtRow.Delete()
                        Next

                    End If

                    dsFormSize.WriteXml(XmlFileName)
                End If
            Catch ex As Exception
            End Try

        End If
    End Sub

    Private Sub frm0MdiChild_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The file is read again before saving so rows saved by other windows are kept; errors are swallowed.
            If IO.File.Exists(XmlFileName) Then
                ' Clear empties the tables filled during Load, so reading the file again does not
                ' add its rows on top of the old ones.
                dsFormSize.Clear()
                dsFormSize.ReadXml(XmlFileName)
                For Each dtRow As DataRow In dsFormSize.Tables("FormSize").Select("FormName='" & Me.Name & "'")
                    dtRow.Delete()
                Next
                If Me.WindowState = FormWindowState.Maximized Then
                    dsFormSize.Tables("MaxForm").Rows(0).Item(0) = 1
                Else
                    dsFormSize.Tables("MaxForm").Rows(0).Item(0) = 0
                    Dim DtNewRow As DataRow
                    DtNewRow = dsFormSize.Tables("FormSize").NewRow
                    With DtNewRow
                        .Item("FormName") = Me.Name
                        .Item("LocationX") = Me.Location.X
                        .Item("LocationY") = Me.Location.Y
                        .Item("SizeWidth") = Me.Size.Width
                        .Item("SizeHeight") = Me.Size.Height
                    End With
                    dsFormSize.Tables("FormSize").Rows.Add(DtNewRow)
                End If
                dsFormSize.WriteXml(XmlFileName)
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The body is empty here, so calling it on a form that does not override it does nothing.
    ''' </summary>
    Public Overridable Sub fnFormUpdate(ByVal intUpdateItem)
        '목적 : 폼의 처리건수가 변경되면 새로고침 한다.
    End Sub

End Class
