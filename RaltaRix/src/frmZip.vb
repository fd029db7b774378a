' A modal postcode lookup dialog. The caller passes a connection string, a title for error boxes,
' a phone area code and a starting keyword, then reads the chosen values through the fnGet
' functions once DialogResult is OK. On load, the area code picks a region in the combo box. A
' search calls a stored procedure with that region and the typed keyword, and fills the list view
' with formatted codes whose Tag is a MyCode built from the row. Selecting a row copies its parts
' into the string fields that the OK check and the getters read.
Imports System.Data.SqlClient


Public Class frmZip

    ''' <summary>
    ''' Holds the formatted code, a slash, then the ZipKey column; empty means no row is selected,
    ''' which blocks OK.
    ''' </summary>
    Private strLoadZip As String = ""           ''//우편번호/우편번호키


    Private strLoadAddress As String = ""       ''//우편번호 파싱을 이용하여 만들어진 주소
    Private strLoadAddressEtc As String = ""       ''//주소 나머지(아파트명)


    Private strSido As String = ""
    Private strGunGu As String = ""
    Private strDong As String = ""
    Private strLi As String = ""


    Private ProductTitle As String = ""

    Private DEFAULT_AREA As String = ""
    Private DEFAULT_ZIP_CODE As String = ""
    Private strConn As String
    ''' <summary>
    ''' Replaced by the result of each search.
    ''' </summary>
    Dim dt As New DataTable


    ''' <summary>
    ''' Only stores its arguments; Load uses InitArea to pick a region and InitZipCode as the first
    ''' keyword.
    ''' </summary>
    Public Sub New(ByVal strConnection As String, ByVal strProgramName As String, ByVal InitArea As String, ByVal InitZipCode As String)
        InitializeComponent()

        strConn = strConnection

        ProductTitle = strProgramName

        DEFAULT_AREA = InitArea
        DEFAULT_ZIP_CODE = InitZipCode


    End Sub

    Private Sub frmZip_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtZipName.Focus()
    End Sub

    Private Sub frmZip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The first item has an empty value; the Select below chooses the other items by their
        ' text.
        cboDefaultLocation.Items.Add(New MyCode("전체", ""))
        cboDefaultLocation.Items.Add(New MyCode("서울", "서울"))
        cboDefaultLocation.Items.Add(New MyCode("경기", "경기"))
        cboDefaultLocation.Items.Add(New MyCode("인천", "인천"))
        cboDefaultLocation.Items.Add(New MyCode("강원", "강원"))
        cboDefaultLocation.Items.Add(New MyCode("충남", "충남"))
        cboDefaultLocation.Items.Add(New MyCode("대전", "대전"))
        cboDefaultLocation.Items.Add(New MyCode("충북", "충북"))
        cboDefaultLocation.Items.Add(New MyCode("부산", "부산"))
        cboDefaultLocation.Items.Add(New MyCode("울산", "울산"))
        cboDefaultLocation.Items.Add(New MyCode("대구", "대구"))
        cboDefaultLocation.Items.Add(New MyCode("경북", "경북"))
        cboDefaultLocation.Items.Add(New MyCode("경남", "경남"))
        cboDefaultLocation.Items.Add(New MyCode("전남", "전남"))
        cboDefaultLocation.Items.Add(New MyCode("광주", "광주"))
        cboDefaultLocation.Items.Add(New MyCode("전북", "전북"))
        cboDefaultLocation.Items.Add(New MyCode("제주", "제주"))

        '--2009.07.15.지역번호는 02,031,032,033,041,042,043,051,052,053,054,055,061,062,063,064로 고정입니다.
        Select Case DEFAULT_AREA
            ' Each area code selects its region by text, for example "031" selects "경기"; any other
            ' value, including empty, falls to index 0.
            Case "02"
                cboDefaultLocation.Text = "서울"
            Case "031"
                cboDefaultLocation.Text = "경기"
            Case "032"
                cboDefaultLocation.Text = "인천"
            Case "033"
                cboDefaultLocation.Text = "강원"
            Case "041"
                cboDefaultLocation.Text = "충남"
            Case "042"
                cboDefaultLocation.Text = "대전"
            Case "043"
                cboDefaultLocation.Text = "충북"
            Case "051"
                cboDefaultLocation.Text = "부산"
            Case "052"
                cboDefaultLocation.Text = "울산"
            Case "053"
                cboDefaultLocation.Text = "대구"
            Case "054"
                cboDefaultLocation.Text = "경북"
            Case "055"
                cboDefaultLocation.Text = "경남"
            Case "061"
                cboDefaultLocation.Text = "전남"
            Case "062"
                cboDefaultLocation.Text = "광주"
            Case "063"
                cboDefaultLocation.Text = "전북"
            Case "064"
                cboDefaultLocation.Text = "제주"
            Case Else
                cboDefaultLocation.SelectedIndex = 0
        End Select

        txtZipName.Text = DEFAULT_ZIP_CODE
        ' Searches only when a keyword was passed, because UpdateGridZip warns on an empty
        ' keyword.
        If DEFAULT_ZIP_CODE.Length > 0 Then UpdateGridZip()

        txtZipName.Focus()
    End Sub

    Private Sub lvZip_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvZip.SelectedIndexChanged
        ' Only the code and address are cleared here; the region, district, dong, li and apartment
        ' fields keep the last selection's values.
        If lvZip.SelectedItems.Count = 0 Then
            strLoadZip = ""         ''//우편번호 초기화
            strLoadAddress = ""         ''//주소 초기화
        Else
            Dim mc As MyCode = MyCode.fnCtype(lvZip)

            strLoadZip = mc.fnText

            strSido = mc("Sido")
            strGunGu = mc("Gu")
            strDong = mc("Dong")
            ' Joins Li and Do with a space, then trims, so Li "A" with an empty Do gives "A".
            strLi = mc("Li") & " " & MyCode.fnCtype(lvZip)("Do")
            strLi = strLi.TrimEnd()


            strLoadAddressEtc = mc("AptName")

            ' Joins all five parts with single spaces; TrimEnd removes spaces left by empty
            ' trailing parts, but an empty middle part still leaves two spaces.
            strLoadAddress = strSido & " " & strGunGu & " " & strDong & " " & strLi & " " & strLoadAddressEtc

            strLoadAddress = strLoadAddress.TrimEnd()


            mc = Nothing
        End If
    End Sub

    Private Sub txtZipName_evKeyEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZipName.evKeyEnter
        UpdateGridZip()
    End Sub

    Private Sub txtZipName_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZipName.GotFocus
        ' While the keyword box has focus, Enter runs a search.
        Me.AcceptButton = btnSearch
    End Sub

    Private Sub txtZipName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZipName.Leave
        ' Once focus leaves the keyword box, Enter confirms the selection instead.
        Me.AcceptButton = btnOk
    End Sub

    Private Sub UpdateGridZip()
        ' An empty keyword returns before the list is touched, so earlier results stay on screen.
        If txtZipName.Text.Length = 0 Then
            MsgBox("읍/면/동 또는 아파트명을 입력하세요.", MsgBoxStyle.Exclamation)
            txtZipName.Focus()
            Return
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The region value comes from the combo box and the keyword from the text box.
            dt = DF.fnGetExecProcSELECT(False, strConn, Me.Text, "PJ_PublicServiceDB..USP_Zip_SELECT" _
            , New SqlParameter("@Sido", DF.fnComboData(cboDefaultLocation, 0)) _
            , New SqlParameter("@Keyword", txtZipName.Text))


            ' BeginUpdate is matched by EndUpdate in Finally, so the list redraws even when a row
            ' throws.
            lvZip.BeginUpdate()
            lvZip.Items.Clear()

            Dim itemZipCode As String = ""
            Dim itemAddress As String = ""
            Dim itemBunji As String = ""
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    ' ZipCode must have at least six characters; for example "123456" is shown as
                    ' "123-456". A shorter value throws, and the Catch stops the loop with a
                    ' message, keeping only the rows already added.
                    itemZipCode = dr("ZipCode").ToString.Substring(0, 3) & "-" & dr("ZipCode").ToString.Substring(3, 3)

                    With lvZip.Items.Add(itemZipCode, 0)
                        ' The Tag keeps "zip/ZipKey" as its text and the whole row, which the
                        ' selection handler reads back through MyCode.fnCtype.
                        .Tag = New MyCode(itemZipCode & "/" & dr("ZipKey").ToString, dr)
                        .SubItems.Add(dr("Address"))
                        ' The third column is always left blank.
                        .SubItems.Add("")
                    End With



                Next

                ' Focus moves to the list only when rows were found, which also makes Enter act as
                ' OK.
                lvZip.Focus()

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, ProductTitle)
        Finally
            lvZip.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Function fnGetAddress() As String
        Return strLoadAddress
    End Function
    Public Function fnGetAddressApt() As String
        Return strLoadAddressEtc
    End Function

    Public Function fnGetZip() As String
        ' Returns the part before the first slash, the "123-456" form; with no selection it
        ' returns an empty string.
        Return strLoadZip.Split("/"c)(0)
    End Function
    Public Function fnGetZipWithCode() As String
        Return strLoadZip
    End Function
    Public Function fnGetSido() As String
        Return strSido
    End Function

    Public Function fnGetGunGu() As String
        Return strGunGu
    End Function

    Public Function fnGetDong() As String
        Return strDong
    End Function

    Public Function fnGetLi() As String
        Return strLi
    End Function


    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        UpdateGridZip()
    End Sub

    ''' <summary>
    ''' Also runs on a double-click in the list; setting DialogResult closes the modal dialog and
    ''' lets the caller read the getters.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click, lvZip.DoubleClick
        If strLoadZip.Length = 0 Then
            MsgBox("우편번호를 선택(색반전)하여 주세요.", MsgBoxStyle.Exclamation)
            Return
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub
End Class
