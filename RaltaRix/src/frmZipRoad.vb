''' <summary>
''' Runs a modal address lookup with two searches: one by 읍/면/동 name filling lvZip, one by road name
''' filling lvRoad, each filtered by a region combo. The constructor stores the connection string
''' and defaults, and Load uses them to preselect a region and may run the first search at once.
''' Picking a list row copies its zip code and address into txtZip and txtAddress1. Switching tabs
''' clears those boxes, so a result never mixes the two searches. After btnOk returns OK, the caller
''' reads the result through fnGetZip, fnGetAddress1 and fnGetAddress2.
''' </summary>
Public Class frmZipRoad

    ''' <summary>
    ''' Used only as the caption of the error message boxes shown when a search throws.
    ''' </summary>
    Dim ProductTitle As String = ""
    ''' <summary>
    ''' Matched against fixed codes in Load to preselect a region; an empty or unmatched value
    ''' leaves both combos on "전체".
    ''' </summary>
    Dim DEFAULT_AREA As String = ""
    Dim DEFAULT_ZIP_CODE As String = ""
    Dim strConn As String
    ''' <summary>
    ''' Shared by both searches, so it holds only the rows of whichever search ran last; each search
    ''' replaces it.
    ''' </summary>
    Dim dt As New DataTable

    ''' <summary>
    ''' Only stores its arguments; no query runs until Load, so the connection string is first used
    ''' there or on a later search.
    ''' </summary>
    Public Sub New(ByVal strConnection As String, ByVal strProgramName As String, ByVal InitArea As String, ByVal InitZipCode As String)

        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Me.strConn = strConnection
        Me.ProductTitle = strProgramName
        Me.DEFAULT_AREA = InitArea
        Me.DEFAULT_ZIP_CODE = InitZipCode

    End Sub

    Private Sub frmZip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each item's value here is the short region name, and "전체" carries an empty value; the
        ' lot-number search sends this value as @Sido.
        Me.cboDefaultLocation.Items.Add(New MyCode("전체", ""))
        Me.cboDefaultLocation.Items.Add(New MyCode("강원", "강원"))
        Me.cboDefaultLocation.Items.Add(New MyCode("경기", "경기"))
        Me.cboDefaultLocation.Items.Add(New MyCode("경남", "경남"))
        Me.cboDefaultLocation.Items.Add(New MyCode("경북", "경북"))
        Me.cboDefaultLocation.Items.Add(New MyCode("광주", "광주"))
        Me.cboDefaultLocation.Items.Add(New MyCode("대구", "대구"))
        Me.cboDefaultLocation.Items.Add(New MyCode("대전", "대전"))
        Me.cboDefaultLocation.Items.Add(New MyCode("부산", "부산"))
        Me.cboDefaultLocation.Items.Add(New MyCode("서울", "서울"))
        Me.cboDefaultLocation.Items.Add(New MyCode("세종", "세종"))
        Me.cboDefaultLocation.Items.Add(New MyCode("울산", "울산"))
        Me.cboDefaultLocation.Items.Add(New MyCode("인천", "인천"))
        Me.cboDefaultLocation.Items.Add(New MyCode("전남", "전남"))
        Me.cboDefaultLocation.Items.Add(New MyCode("전북", "전북"))
        Me.cboDefaultLocation.Items.Add(New MyCode("제주", "제주"))
        Me.cboDefaultLocation.Items.Add(New MyCode("충남", "충남"))
        Me.cboDefaultLocation.Items.Add(New MyCode("충북", "충북"))

        ' Same display names as the first combo but with full region names as values, so the road
        ' search sends, for example, "경기도" where the other search sends "경기". The matching display
        ' names let the Select Case below set both combos with one name.
        Me.cboDefaultLocation2.Items.Add(New MyCode("전체", ""))
        Me.cboDefaultLocation2.Items.Add(New MyCode("강원", "강원도"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("경기", "경기도"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("경남", "경상남도"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("경북", "경상북도"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("광주", "광주광역시"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("대구", "대구광역시"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("대전", "대전광역시"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("부산", "부산광역시"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("서울", "서울특별시"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("세종", "세종특별자치시"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("울산", "울산광역시"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("인천", "인천광역시"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("전남", "전라남도"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("전북", "전라북도"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("제주", "제주특별자치도"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("충남", "충청남도"))
        Me.cboDefaultLocation2.Items.Add(New MyCode("충북", "충청북도"))

        'DEFAULT지역 콤보 설정
        Select Case DEFAULT_AREA
            Case "02"
                Me.cboDefaultLocation.Text = "서울"
                Me.cboDefaultLocation2.Text = "서울"
            Case "031"
                Me.cboDefaultLocation.Text = "경기"
                Me.cboDefaultLocation2.Text = "경기"
            Case "032"
                Me.cboDefaultLocation.Text = "인천"
                Me.cboDefaultLocation2.Text = "인천"
            Case "033"
                Me.cboDefaultLocation.Text = "강원"
                Me.cboDefaultLocation2.Text = "강원"
            Case "041"
                Me.cboDefaultLocation.Text = "충남"
                Me.cboDefaultLocation2.Text = "충남"
            Case "042"
                Me.cboDefaultLocation.Text = "대전"
                Me.cboDefaultLocation2.Text = "대전"
            Case "043"
                Me.cboDefaultLocation.Text = "충북"
                Me.cboDefaultLocation2.Text = "충북"
            Case "051"
                Me.cboDefaultLocation.Text = "부산"
                Me.cboDefaultLocation2.Text = "부산"
            Case "052"
                Me.cboDefaultLocation.Text = "울산"
                Me.cboDefaultLocation2.Text = "울산"
            Case "053"
                Me.cboDefaultLocation.Text = "대구"
                Me.cboDefaultLocation2.Text = "대구"
            Case "054"
                Me.cboDefaultLocation.Text = "경북"
                Me.cboDefaultLocation2.Text = "경북"
            Case "055"
                Me.cboDefaultLocation.Text = "경남"
                Me.cboDefaultLocation2.Text = "경남"
            Case "061"
                Me.cboDefaultLocation.Text = "전남"
                Me.cboDefaultLocation2.Text = "전남"
            Case "062"
                Me.cboDefaultLocation.Text = "광주"
                Me.cboDefaultLocation2.Text = "광주"
            Case "063"
                Me.cboDefaultLocation.Text = "전북"
                Me.cboDefaultLocation2.Text = "전북"
            Case "064"
                Me.cboDefaultLocation.Text = "제주"
                Me.cboDefaultLocation2.Text = "제주"

            ' Index 0 is the "전체" item, so any other code, including an empty one, searches all
            ' regions.
            Case Else
                Me.cboDefaultLocation.SelectedIndex = 0
                Me.cboDefaultLocation2.SelectedIndex = 0
        End Select

        '초기 우편번호 설정
        Me.txtKeyword.Text = Me.DEFAULT_ZIP_CODE
        Me.txtKeyword2.Text = Me.DEFAULT_ZIP_CODE
        ' Only a non-empty default triggers a search, and only the lot-number search; the road tab
        ' waits for the user even though txtKeyword2 is prefilled too.
        If DEFAULT_ZIP_CODE.Length > 0 Then
            Call UpdateList_ZipCode()
        End If
        Me.txtKeyword.Focus()

    End Sub

    ''' <summary>
    ''' Meant to be read by the caller after the dialog returns OK; it holds the address of the last
    ''' selected row.
    ''' </summary>
    Public Function fnGetAddress1() As String
        Return Me.txtAddress1.Text
    End Function

    ''' <summary>
    ''' No code here fills this box; it is only cleared on a tab change, so it returns whatever was
    ''' typed into it.
    ''' </summary>
    Public Function fnGetAddress2() As String
        Return Me.txtAddress2.Text
    End Function

    Public Function fnGetZip() As String
        Return Me.txtZip.Text
    End Function

    ''' <summary>
    ''' Clearing on every tab switch stops a zip code picked on one tab from being confirmed with
    ''' the other tab's list showing.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        txtZip.Text = ""
        txtAddress1.Text = ""
        txtAddress2.Text = ""

    End Sub

    Private Sub UpdateList_ZipCode()

        ' An empty keyword stops before any query, so lvZip and dt keep their previous contents.
        If txtKeyword.Text.Length = 0 Then
            MsgBox("읍/면/동 이름을 입력하세요.", MsgBoxStyle.Exclamation)
            txtKeyword.Focus()
            Exit Sub
        End If

        Dim strZipCode As String
        Dim strJuso As String
        Dim strBunji As String

        Try

            Cursor = Cursors.WaitCursor

            ' The region value comes from cboDefaultLocation, so choosing "전체" sends its empty
            ' value as @Sido.
            dt = DF.fnGetExecProcSELECT(False, strConn, Me.Text, "PJ_PublicServiceDB..USP_Zip_SELECT", _
                                      New System.Data.SqlClient.SqlParameter() { _
                                      New System.Data.SqlClient.SqlParameter("@Sido", DF.fnComboData(cboDefaultLocation, 0)), _
                                      New System.Data.SqlClient.SqlParameter("@Keyword", txtKeyword.Text) _
                                      })

            With lvZip
                ' Paired with EndUpdate in Finally, so the list redraws even when the query or a
                ' row throws.
                .BeginUpdate()
                .Items.Clear()

                strZipCode = ""
                strJuso = ""
                strBunji = ""

                ' With no rows the list stays empty and focus stays where it was.
                If dt.Rows.Count > 0 Then

                    Dim iDR As DataRow
                    For Each iDR In dt.Rows

                        ' Assumes at least six characters: "123456" becomes "123-456"; a shorter
                        ' value throws, and the Catch below shows its message with the rows added
                        ' so far still listed.
                        strZipCode = iDR("ZipCode").ToString.Substring(0, 3) + "-" + iDR("ZipCode").ToString().Substring(3, 3)

                        Dim iLI As ListViewItem = .Items.Add(strZipCode, 0)
                        ' The Tag wraps the whole row, and lvZip_SelectedIndexChanged reads Address
                        ' from it. Road items set no Tag, so their handler reads the subitem
                        ' instead.
                        iLI.Tag = New MyCode(strZipCode + "/" + iDR("ZipKey").ToString(), iDR)  '<--- ListItem SubItem으로 검색할 수 있도록 값 저장 로직추가~~~ 3010
                        ' The third column stays blank for this search.
                        iLI.SubItems.Add(iDR("Address"))
                        iLI.SubItems.Add("")

                        iLI = Nothing

                    Next iDR

                    .Focus()
                End If

            End With

        Catch ex As Exception
            ' Errors are only shown, not rethrown, so the form stays open for another try.
            MsgBox(ex.Message, MsgBoxStyle.Critical, ProductTitle)
        Finally
            lvZip.EndUpdate()
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub UpdateList_RoadCode()

        ' Same guard as the lot-number search, so an empty keyword leaves lvRoad unchanged.
        If txtKeyword2.Text.Length = 0 Then
            MsgBox("도로명 이름을 입력하세요.", MsgBoxStyle.Exclamation)
            txtKeyword2.Focus()
            Exit Sub
        End If

        Dim strZipCode As String
        Dim strJuso As String
        Dim strBunji As String
        Dim strDong As String

        Try

            Cursor = Cursors.WaitCursor

            dt = DF.fnGetExecProcSELECT(False, strConn, Me.Text, "PJ_PublicServiceDB..USP_Zip_Road_SELECT", _
                                      New System.Data.SqlClient.SqlParameter() { _
                                      New System.Data.SqlClient.SqlParameter("@Sido", DF.fnComboData(cboDefaultLocation2, 0)), _
                                      New System.Data.SqlClient.SqlParameter("@Keyword", txtKeyword2.Text) _
                                      })

            With lvRoad
                .BeginUpdate()
                .Items.Clear()

                strZipCode = ""
                strJuso = ""
                strBunji = ""
                strDong = ""

                If dt.Rows.Count > 0 Then

                    Dim iDR As DataRow
                    For Each iDR In dt.Rows

                        strZipCode = iDR("ZipCode").ToString()

                        strJuso = ""
                        ' Shows the building number span, for example minimum 10 and maximum 24
                        ' give "10 ~ 24".
                        strBunji = iDR("BuildNumMin").ToString & " ~ " & iDR("BuildNumMax").ToString
                        strDong = iDR("Dong").ToString

                        ' Unlike the other search, only six-character codes get a hyphen; any
                        ' other length, such as a five-digit code, is shown unchanged and cannot
                        ' throw here.
                        If (strZipCode.Length = 6) Then strZipCode = strZipCode.Substring(0, 3) & "-" & strZipCode.Substring(3)
                        strJuso = iDR("SiDo").ToString & " " & iDR("GuGun").ToString & " " & iDR("Myun").ToString & " " & iDR("RoadName").ToString
                        ' Empty parts leave doubled spaces: SiDo "A", GuGun "B", empty Myun,
                        ' RoadName "R" give "A B  R", which becomes "A B R". Two passes shrink a
                        ' run of up to four spaces to one.
                        strJuso = strJuso.Replace("  ", " ").Replace("  ", " ").Trim

                        Dim iLI As ListViewItem = .Items.Add(strZipCode, 0)
                        ' lvRoad_SelectedIndexChanged copies this composed text into txtAddress1,
                        ' so changing the format here changes the returned address.
                        iLI.SubItems.Add(strJuso)
                        iLI.SubItems.Add(strBunji)
                        iLI.SubItems.Add(strDong)

                        iLI = Nothing

                    Next iDR

                    .Focus()

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ProductTitle)
        Finally
            lvRoad.EndUpdate()
            Cursor = Cursors.Default
        End Try

    End Sub


    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        Call UpdateList_ZipCode()

    End Sub

    Private Sub btnSearch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch2.Click

        Call UpdateList_RoadCode()

    End Sub


    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' An empty txtZip means no row is selected in the current tab, so the dialog stays open.
        If txtZip.Text.Length = 0 Then
            MsgBox("우편번호를 선택하여 주세요.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Setting DialogResult closes a form shown with ShowDialog and hands OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub lvZip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvZip.SelectedIndexChanged
        With lvZip
            ' Selection events also fire when a row is deselected, which clears the boxes before
            ' the new row fills them.
            If .SelectedItems.Count = 0 Then
                Me.txtZip.Text = ""
                Me.txtAddress1.Text = ""
            Else
                Me.txtZip.Text = .SelectedItems(0).SubItems(0).Text
                Me.txtAddress1.Text = MyCode.fnCtype(.SelectedItems(0).Tag)("Address")
            End If
        End With
    End Sub

    Private Sub lvRoad_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvRoad.SelectedIndexChanged
        With lvRoad
            If .SelectedItems.Count = 0 Then
                Me.txtZip.Text = ""
                Me.txtAddress1.Text = ""
            Else
                Me.txtZip.Text = .SelectedItems(0).SubItems(0).Text
                ' Only the zip code and composed address are copied; the building range and dong
                ' columns stay in the list.
                Me.txtAddress1.Text = .SelectedItems(0).SubItems(1).Text
            End If
        End With
    End Sub

    ''' <summary>
    ''' While the keyword box has focus, pressing Enter clicks search instead of OK.
    ''' </summary>
    Private Sub txtKeyword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.GotFocus
        Me.AcceptButton = btnSearch
    End Sub

    ''' <summary>
    ''' Handles the text box's own evKeyEnter event, which gives the search a second trigger besides
    ''' the accept button.
    ''' </summary>
    Private Sub txtKeyword_KeyEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.evKeyEnter
        Call UpdateList_ZipCode()
    End Sub

    Private Sub txtZipName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword.Leave
        ' Leaving the keyword box restores OK as the Enter target, so Enter after picking a row
        ' confirms the dialog.
        Me.AcceptButton = btnOk
    End Sub

    Private Sub txtKeyword2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword2.GotFocus
        ' Same accept-button swap for the road tab, pointing Enter at btnSearch2.
        Me.AcceptButton = btnSearch2
    End Sub

    Private Sub txtKeyword2_KeyEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword2.evKeyEnter
        Call UpdateList_RoadCode()
    End Sub

    Private Sub txtZipName2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKeyword2.Leave
        Me.AcceptButton = btnOk
    End Sub

End Class
