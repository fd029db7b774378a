' Downloads a web resource into a local file, block by block, and keeps a running byte count that
' a WinForms form turns into progress. The two-argument fnDownLoad splits a full URL and save path
' into folder and name, then passes them to the four-argument form. Every block read adds to
' intReadByte. fnRefreshDisplay adds that count to both progress bars and then resets it, so the
' count spans downloads until a refresh.
Imports System.Net
Imports System.Net.Sockets
Imports System.IO

Public Class DF_WEB_DOWNLOADER

    '宣告下列常數來設定緩衝區（Buffe）大小與位移量（Offset）
    Private Const BUFFERSIZE As Integer = 1024
    Private Const OFFSET As Integer = 0

    ''' <summary>
    ''' Shared count of bytes read since fnRefreshDisplay last reset it.
    ''' </summary>
    Private intReadByte As Integer = 0
    Private DownFolder As String = ""

#Region "初始設定下載目錄(起始於Web根目錄)"
    Public Sub New()
    End Sub

    Public Sub New(ByVal InDownFolder As String)
        MyBase.New()
        DownFolder = InDownFolder
    End Sub
#End Region


    Public Function fnDownLoad(ByVal SaveFile As String, ByVal DownURL As String) As Integer
        Dim strDownFileName, strDownURL, strSaveFileName, strSavePath As String
        strDownFileName = DownURL.Split("/"c)(DownURL.Split("/"c).Length() - 1)
        strDownURL = DownURL.Substring(0, DownURL.Length - strDownFileName.Length)
        strSaveFileName = SaveFile.Split("\"c)(SaveFile.Split("\"c).Length() - 1)
        strSavePath = SaveFile.Substring(0, SaveFile.Length - strSaveFileName.Length)
        Return fnDownLoad(strSavePath, strSaveFileName, strDownURL, strDownFileName)
    End Function

    Public Function fnDownLoad(ByVal SaveFilePath As String, ByVal SaveFileName As String, ByVal DownFilePath As String, ByVal DownFileName As String) As Integer
        ' VB array bounds give 1025 bytes, and each read uses at most BUFFERSIZE of them.
        Dim vbyteBuffer(BUFFERSIZE) As Byte
        Dim ByteSize As Integer
        Dim vLastChar As String
        Dim totalbytes As Long = 0

        ByteSize = 0
        vLastChar = ""

        Try
            ' An empty save folder gets no separator, so the file is created relative to the
            ' current directory.
            If SaveFilePath.Length > 0 Then
                vLastChar = Right(SaveFilePath, 1)
                If vLastChar <> "\" And vLastChar <> "/" Then SaveFilePath &= "\"
            End If

            If DownFilePath.Length > 0 Then
                vLastChar = Right(DownFilePath, 1)
                If vLastChar <> "\" And vLastChar <> "/" Then DownFilePath &= "/"
            End If


            '建立一個檔案存取請求物件
            Dim resquest As WebRequest = System.Net.WebRequest.Create(DownFilePath & DownFileName)

            '取得系統回應
            ' The Using blocks close the file, the stream and the response, in that order, when the
            ' loop ends and also when a read or a write fails, so the file is not left open.
            Using response As WebResponse = resquest.GetResponse

                '建立一個資料流
                Using stream As Stream = response.GetResponseStream

                    Using FsS As New FileStream(SaveFilePath & SaveFileName, FileMode.Create)

                        '從資料流一次讀取 BUFFER 指定大小的資料
                        Do
                            ' Read returns 0 only at the end of the stream, which ends the loop
                            ' after one empty write.
                            ByteSize = stream.Read(vbyteBuffer, OFFSET, BUFFERSIZE)
                            '逐步將資料寫入檔案中
                            FsS.Write(vbyteBuffer, OFFSET, ByteSize)
                            totalbytes += ByteSize
                            intReadByte += ByteSize
                            ' Lets the form process pending messages between blocks while the
                            ' download runs.
                            Application.DoEvents()
                        Loop While ByteSize <> 0
                    End Using
                End Using
            End Using
            System.Threading.Thread.Sleep(50)
        Catch ex As Exception
            ' A failed download reaches the caller, as the file may be missing or partial.
            Throw
        End Try

        ' Returns the bytes counted since the last refresh, which may include earlier downloads,
        ' not this file's size.
        Return intReadByte
    End Function


    Public Sub fnRefreshDisplay(ByVal pgbFile As ProgressBar, ByVal pgbAll As ProgressBar, ByVal lblFile As Label, ByVal lblAll As Label)
        Try
            If intReadByte = 0 Then Exit Sub

            ' Each bar grows by the count but is capped at its Maximum, which keeps Value in
            ' range.
            If pgbFile.Value + intReadByte <= pgbFile.Maximum Then
                pgbFile.Value += intReadByte
            Else
                pgbFile.Value = pgbFile.Maximum
            End If

            If pgbAll.Value + intReadByte <= pgbAll.Maximum Then
                pgbAll.Value += intReadByte
            Else
                pgbAll.Value = pgbAll.Maximum
            End If
            intReadByte = 0
        Catch ex As Exception

        End Try
    End Sub

End Class
