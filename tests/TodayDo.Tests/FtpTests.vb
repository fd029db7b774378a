Imports System.IO

''' <summary>
''' frmUploadFile 을 호출하는 쪽처럼 열어 진짜 FTP 서버 (Debian 의 python3-pyftpdlib) 에 올리고, 받고, 지운다.
''' </summary>
Public Class FtpTests
    ''' <summary>
    ''' A shared temp root. Its server folder is the FTP root, and the local folders hold the files
    ''' that are uploaded and downloaded. The whole tree is wiped before the first server start of a
    ''' test run.
    ''' </summary>
    Private Shared ReadOnly strRoot As String = Path.Combine(Path.GetTempPath, "todaydo-ftp")
    Private Shared procFtp As Process

    ''' <summary>
    ''' Only the first call in the process starts the server. Later tests reuse it and see the files
    ''' earlier tests left under server.
    ''' </summary>
    Private Shared Sub fnStartServer()
        If procFtp IsNot Nothing Then Return
        ' Clears leftovers from an earlier run so that old files cannot satisfy the existence and
        ' content asserts.
        If Directory.Exists(strRoot) Then Directory.Delete(strRoot, True)
        ' Only base is created up front. newbase is left missing on purpose for the test that
        ' expects the dialog to create it.
        Directory.CreateDirectory(Path.Combine(strRoot, "server", "base"))
        procFtp = fnStart("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p 2121 -w -u ftpuser -P ftppass -d " & Path.Combine(strRoot, "server"), New List(Of String), True)
        fnWaitForPort(2121)
    End Sub

    ''' <summary>
    ''' 호출하는 쪽처럼 목록을 넘겨 대화상자를 띄우고, 닫힐 때까지 기다린다.
    ''' </summary>
    Private Shared Function fnRun(ByVal list As ArrayList, ByVal strJob As String, Optional ByVal strPassword As String = "ftppass", Optional ByVal intPort As Integer = 2121, Optional ByVal strBase As String = "base") As frmUploadFile
        Dim frm As New frmUploadFile(list, "127.0.0.1", "ftpuser", strPassword, intPort, strBase, strJob)
        ' The callback gives no answer until 20 seconds have passed, so the dialog closes itself
        ' when its job ends. After the deadline it returns Abort, which a hung dialog would show
        ' as its DialogResult.
        Dim dtEnd = Now.AddSeconds(20)
        fnRunModal(Sub() frm.ShowDialog(), Function(f) If(Now > dtEnd, DialogResult.Abort, CType(Nothing, DialogResult?)))
        Return frm
    End Function

    <Fact>
    Public Sub FilesAreUploadedIntoANewFolderDownloadedBackAndDeleted()
        fnStartServer()
        Dim strLocal = Path.Combine(strRoot, "local")
        Directory.CreateDirectory(strLocal)
        Dim bytesA = Text.Encoding.UTF8.GetBytes("첫 번째 파일")
        ' The array is 300001 bytes of Random(7) output, so the content is the same on every run
        ' and far larger than the short text file.
        Dim bytesB(300000) As Byte
        Call New Random(7).NextBytes(bytesB)
        File.WriteAllBytes(Path.Combine(strLocal, "a.txt"), bytesA)
        File.WriteAllBytes(Path.Combine(strLocal, "files"), bytesB)
        ' The remote name "files\files" uses a backslash. The assert below expects it under
        ' base/files/files, so the subfolder is created on the server.
        Dim list As New ArrayList From {New MyCode(Path.Combine(strLocal, "a.txt"), "a.txt", False),
                                        New MyCode(Path.Combine(strLocal, "files"), "files\files", False)}
        Using frm = fnRun(list, "A")
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            Assert.True(frm.fnGetConnectValide())
            Assert.Equal({True, True}, frm.fnGetFileList.Cast(Of MyCode).Select(Function(m) CBool(m(1))).ToArray)
        End Using
        Assert.Equal(bytesA, File.ReadAllBytes(Path.Combine(strRoot, "server", "base", "a.txt")))
        Assert.Equal(bytesB, File.ReadAllBytes(Path.Combine(strRoot, "server", "base", "files", "files")))

        ' Job "B" writes each remote file to a new local path. The remote name is now written with
        ' a forward slash and still finds the same file.
        list = New ArrayList From {New MyCode(Path.Combine(strLocal, "a2.txt"), "a.txt", False),
                                   New MyCode(Path.Combine(strLocal, "files2"), "files/files", False)}
        Using frm = fnRun(list, "B")
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        Assert.Equal(bytesA, File.ReadAllBytes(Path.Combine(strLocal, "a2.txt")))
        Assert.Equal(bytesB, File.ReadAllBytes(Path.Combine(strLocal, "files2")))

        ' For job "C" the local path is left empty, and both remote files are expected to be gone
        ' afterwards.
        list = New ArrayList From {New MyCode("", "a.txt", False), New MyCode("", "files/files", False)}
        Using frm = fnRun(list, "C")
            Assert.Equal({True, True}, frm.fnGetFileList.Cast(Of MyCode).Select(Function(m) CBool(m(1))).ToArray)
        End Using
        Assert.False(File.Exists(Path.Combine(strRoot, "server", "base", "a.txt")))
        Assert.False(File.Exists(Path.Combine(strRoot, "server", "base", "files", "files")))
    End Sub

    <Fact>
    Public Sub FilesGoIntoABaseFolderThatDoesNotExistYet()
        fnStartServer()
        Dim strLocal = Path.Combine(strRoot, "local-new")
        Directory.CreateDirectory(strLocal)
        File.WriteAllText(Path.Combine(strLocal, "b.txt"), "새 폴더")
        Dim list As New ArrayList From {New MyCode(Path.Combine(strLocal, "b.txt"), "b.txt", False),
                                        New MyCode(Path.Combine(strLocal, "b.txt"), "sub\b.txt", False)}
        ' The base folder is given as "newbase", which does not yet exist under the server root.
        Using frm = fnRun(list, "A", strBase:="newbase")
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        Assert.Equal("새 폴더", File.ReadAllText(Path.Combine(strRoot, "server", "newbase", "b.txt")))
        Assert.Equal("새 폴더", File.ReadAllText(Path.Combine(strRoot, "server", "newbase", "sub", "b.txt")))
        ' Confirms the file went into newbase and not into the server root.
        Assert.False(File.Exists(Path.Combine(strRoot, "server", "b.txt")))
    End Sub

    <Fact>
    Public Sub AWrongPasswordOrPortClosesTheDialogWithCancel()
        fnStartServer()
        ' The first dialog uses a wrong password, and the second uses port 2, where the test
        ' server does not listen. These forms are not in a Using block, so each is disposed inside
        ' the loop.
        For Each frm In {fnRun(New ArrayList From {New MyCode("x", "x", False)}, "A", "wrong"),
                         fnRun(New ArrayList From {New MyCode("x", "x", False)}, "A", "ftppass", 2)}
            Assert.Equal(DialogResult.Cancel, frm.DialogResult)
            Assert.False(frm.fnGetConnectValide())
            frm.Dispose()
        Next
    End Sub
End Class
