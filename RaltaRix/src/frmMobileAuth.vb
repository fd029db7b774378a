Imports System
Imports System.Windows.Forms

Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

''' <summary>
''' Shows a dialog that verifies a mobile number with a one-time code. The send button makes a code,
''' sends it in a message using the stored connection string, procedure and callback number, and
''' then starts a one-second timer that counts down 180 seconds. OK closes the dialog with
''' DialogResult.OK only when the send flag is set and the typed code matches. The number
''' 01000000000 takes a separate path that asks for a second phone number instead of a code. Callers
''' read the verified number with fnGetMobile after the dialog closes.
''' </summary>
Public Class frmMobileAuth
    Private strProgramCode As String = ""
    Private strConnectString As String = ""
    Private strCallBack As String = ""
    Private strCompanyKey As String = ""
    Private strProc As String = ""

    Private AuthNumber As String = ""
    ''' <summary>
    ''' Set only after a successful send and cleared on timeout. OK compares codes only while it is
    ''' True, so an expired code cannot be accepted.
    ''' </summary>
    Private SendAuthNumberTF As Boolean = False

    ''' <summary>
    ''' Countdown in seconds. 180 gives three minutes, and it is reset both on timeout and on each
    ''' successful send.
    ''' </summary>
    Private RemaindSecond As Integer = 180

    ''' <summary>
    ''' 인증번호로 휴대전화번호 승인권한 부여.
    ''' </summary>
    ''' <param name="ConnectString">DB 접속 ConnectString</param>
    ''' <param name="ProgramCode">프로그램 코드</param>
    ''' <param name="CallBack">문자 발송할 전화번호</param>
    ''' <param name="CompanyKey">A-CRM 은 AA020crm0001</param>
    ''' <param name="Proc">문자 generation 에서는 PJ_SMS..USP_Sms_Send </param>
    ''' <param name="Mobile">최초 기본값.</param>
    Public Sub New(ByVal ConnectString As String, ByVal ProgramCode As String, ByVal CallBack As String, Optional ByVal CompanyKey As String = "AA020crm0001", Optional ByVal Proc As String = "PJ_SMS..USP_Sms_Send", Optional ByVal Mobile As String = "")

        InitializeComponent()

        strConnectString = ConnectString
        strProgramCode = ProgramCode
        strCallBack = CallBack
        strCompanyKey = CompanyKey
        strProc = Proc

        ' A preset number longer than eight characters makes Load trigger the send at once.
        txtPhone.Text = Mobile

    End Sub

    Private Sub frmMobileAuth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtPhone.Focus()

        ' The send handler needs at least ten characters, so a nine-character number reaches it
        ' and gets the prompt to enter a number instead.
        If txtPhone.Text.Length > 8 Then
            btnAuthSend_Click(Nothing, Nothing)
        End If


    End Sub
    Private Sub Timer1Second_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1Second.Tick
        Try
            ' Decremented before display, so the first tick after a send shows 179: Floor(179/60)
            ' is 2 and 179 Mod 60 is 59, giving "02분 59초".
            RemaindSecond -= 1

            lblRemindTime.Text = "(남은 시간 : " & _
                                (Math.Floor(RemaindSecond / 60)).ToString.PadLeft(2, "0"c) & "분 " & _
                                 (RemaindSecond Mod 60).ToString.PadLeft(2, "0"c) & "초)"

            ' On expiry the code is discarded, and the phone box and send button are enabled again
            ' so a new code can be requested.
            If RemaindSecond = 0 Then
                Timer1Second.Stop()
                RemaindSecond = 180
                SendAuthNumberTF = False
                AuthNumber = ""
                MsgBox("인증번호 입력 시간 초과하였습니다.", MsgBoxStyle.Exclamation)
                txtPhone.Enabled = True
                btnAuthSend.Enabled = True
            End If
        Catch ex As Exception
            
        End Try
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' This number skips code matching; OK succeeds once the second phone box has at least ten
        ' characters.
        If txtPhone.Text = "01000000000" Then
            If txtPhone2.Text.Length < 10 Then
                MsgBox("휴대전화2를 입력하여 주세요.", MsgBoxStyle.Exclamation)
            Else
                Timer1Second.Stop()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        Else
            If SendAuthNumberTF AndAlso AuthNumber = txtAuth.Text Then
                Timer1Second.Stop()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Else
                MsgBox("인증번호가 일치하지 않습니다.", MsgBoxStyle.Exclamation)
            End If
        End If


    End Sub
    Private Sub btnAuthSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuthSend.Click
        Dim strMsg As String = ""

        Try
            If txtPhone.Text.Length < 10 Then
                MsgBox("휴대전화 번호를 입력하세요.", MsgBoxStyle.Exclamation)
                Return
            End If

            ' A new code is made on every press and replaces any earlier one, even on the
            ' 01000000000 path, which sends nothing.
            AuthNumber = DF.fnGetRandom(6, True, False)

            strMsg = "고객님의 인증번호 [" & AuthNumber & "]입니다. 정확히 입력하세요." & vbCrLf & "[한빛테크]"

            ' Exit Sub here skips the send, the timer start and the AcceptButton assignment below.
            If txtPhone.Text = "01000000000" Then
                lblAuthNum.Text = "휴대전화2:"
                txtPhone2.Visible = True
                txtAuth.Visible = False
                lblRemindTime.Visible = False
                txtPhone2.Focus()
                Exit Sub
            End If

            ' Only a True result locks the phone box, sets the flag and restarts the countdown. On
            ' False the form stays editable.
            If DF.fnSmsSend_Admin(strConnectString, strProc, strProgramCode, Me.Text, strCompanyKey, "휴대폰인증", txtPhone.Text, strCallBack, strMsg, False, Now) Then
                MsgBox("인증 번호가 전송되었습니다." & vbCrLf & "전송 받은 인증 번호를 정확히 입력하여 주세요.", MsgBoxStyle.Information)
                SendAuthNumberTF = True
                RemaindSecond = 180
                Timer1Second.Start()
                txtPhone.Enabled = False
                btnAuthSend.Enabled = False
                txtAuth.Text = ""
                txtAuth.Focus()

            End If

            ' Runs whether or not the send returned True, so Enter presses OK from here on.
            AcceptButton = btnOk

        Catch ex As Exception
            MsgBox("인증번호 전송 중 오류가 발생하였습니다." & vbCrLf & ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub
    ''' <summary>
    ''' Read after the dialog closes. For 01000000000 it returns the second phone box's value
    ''' instead.
    ''' </summary>
    Public Function fnGetMobile() As String
        If txtPhone.Text = "01000000000" Then
            Return txtPhone2.fnGetNumberWithSymbol
        Else
            Return txtPhone.fnGetNumberWithSymbol
        End If

    End Function
End Class
