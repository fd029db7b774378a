Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' 본인인증 페이지를 보여주는 창. 닫힌 뒤 호출한 쪽에서 인증결과를 DB 에서 다시 읽는다.
''' </summary>
Public Class frmSmsCallBackRegAuth
    Dim strUrl As String = ""

    Public Sub New(ByVal url As String)

        ' This call is required by the designer.
        InitializeComponent()

        strUrl = url
    End Sub

    Private Sub frmSmsCallBackRegAuth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "본인인증 - " & strUrl
        Try
            Using wc As New WebClient
                wc.Encoding = System.Text.Encoding.UTF8
                txtPage.Text = Regex.Replace(wc.DownloadString(strUrl), "<[^>]+>", "").Trim
            End Using
        Catch ex As Exception
            txtPage.Text = "본인인증 페이지를 열 수 없습니다." & vbCrLf & ex.Message
        End Try
    End Sub
End Class
