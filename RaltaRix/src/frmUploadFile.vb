''' <summary>
''' Runs an FTP upload, download or delete over a list of file items on a background worker while
''' this dialog shows progress. Either constructor stores the item list and connection settings, and
''' Load sets up the labels and starts the worker with the base folder plus a timer. The worker
''' connects, enters each item's server folder (creating folders from the root when it cannot reach
''' it), runs the chosen job, flags each success on the item, then disconnects and sets
''' DialogResult. Per-file progress arrives as connection events marshalled to the UI thread, while
''' the timer copies a shared counter into the overall bar. Callers read the outcome through
''' fnGetConnectValide and fnGetFileList.
''' </summary>
Public Class frmUploadFile

    Dim ftpHostName As String = ""
    Dim ftpUserName As String = ""
    Dim ftpPassword As String = ""
    Dim ftpPort As Integer = 21
    Dim ftpWorkDir As String = ""
    ''' <summary>
    ''' Starts True and is only ever set to False here, on a failed or lost connection; it decides
    ''' the DialogResult and is what fnGetConnectValide returns.
    ''' </summary>
    Dim blnConnectValid As Boolean = True
    Dim aryFileList As ArrayList
    Dim strJobDiv As String = "A" 'A - Upload B - Download C-Delete

    ''' <summary>
    ''' Written by the worker thread once per item tried and read by Timer1 on the UI thread;
    ''' nothing here resets it between runs.
    ''' </summary>
    Dim intDownCount As Integer = 0

    Dim PwKey As String = ""

    Private WithEvents ftp As New DF_FTP_Connection

    Public Sub New(ByVal InLocalFile As String, _
                   ByVal InServerFile As String, _
                   ByVal InHostName As String, _
                   ByVal InUserName As String, _
                   ByVal InPassword As String, _
                   ByVal InPort As Integer, _
                   Optional ByVal InWorkDir As String = "", _
                   Optional ByVal pstrJobDiv As String = "A")

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' Wraps the one pair in a single-item list so the worker loop treats both constructors
        ' alike; the third value False is the done flag the worker sets to True on success.
        Dim aryFileList_temp As New ArrayList
        aryFileList_temp.Add(New MyCode(InLocalFile, InServerFile, False))

        aryFileList = aryFileList_temp

        ftpHostName = InHostName
        ftpUserName = InUserName
        ftpPassword = InPassword
        ftpPort = InPort
        ftpWorkDir = InWorkDir

        strJobDiv = pstrJobDiv


    End Sub

    Public Sub New(ByVal FileList As ArrayList, _
                   ByVal InHostName As String, _
                   ByVal InUserName As String, _
                   ByVal InPassword As String, _
                   ByVal InPort As Integer, _
                   Optional ByVal InWorkDir As String = "", _
                   Optional ByVal pstrJobDiv As String = "A")

        ' 디자이너에서 이 호출이 필요합니다.
        InitializeComponent()

        ' Keeps the caller's own list, so the worker's changes to each item (the shortened server
        ' name in item 0, the done flag in item 1) are visible to the caller afterwards.
        aryFileList = FileList

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하십시오.
        ftpHostName = InHostName
        ftpUserName = InUserName
        ftpPassword = InPassword
        ftpPort = InPort
        ftpWorkDir = InWorkDir

        strJobDiv = pstrJobDiv

    End Sub

    Private Sub frmUploadFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pgbFileAll.Maximum = aryFileList.Count

        ' The overall bar and counter only appear for more than one item; the label starts at 1
        ' until the timer overwrites it with the finished count.
        If aryFileList.Count > 1 Then
            pgbFileAll.Visible = True
            lblFileCount.Visible = True

            lblFileCount.Text = "1 / " & aryFileList.Count
        Else
            pgbFileAll.Visible = False
            lblFileCount.Visible = False
        End If

        ' Any other job code leaves the notice unchanged, and the worker then only enters or
        ' creates folders without transferring anything.
        Select Case strJobDiv
            Case "A" : lblNotify.Text = "파일 업로드 중입니다."
            Case "B" : lblNotify.Text = "파일 다운로드 중입니다."
            Case "C" : lblNotify.Text = "파일 삭제 중입니다."
        End Select

        ' The base folder travels as the worker argument; DoUpdate passes an empty string instead,
        ' which the worker turns into the server root.
        BackgroundWorker1.RunWorkerAsync(ftpWorkDir)
        Timer1.Start()

    End Sub

    Private Sub DoUpdate()
        BackgroundWorker1.RunWorkerAsync("")

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles BackgroundWorker1.RunWorkerCompleted

        Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = _
        CType(sender, System.ComponentModel.BackgroundWorker)

        fnRunBackMain_UPDownRemove(worker, e)
    End Sub

    Private Sub fnRunBackMain_UPDownRemove(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)

        Dim pstrDir As String = e.Argument

        Try

            ftp.Hostname = ftpHostName
            ftp.Username = ftpUserName
            ftp.Password = ftpPassword
            ftp.Port = ftpPort

            ' Example: \base\sub\ becomes /base/sub/, then base/sub, so WorkDir is /base/sub; an
            ' empty argument gives /.
            pstrDir = pstrDir.Replace("\", "/")
            pstrDir = pstrDir.TrimStart("/")
            pstrDir = pstrDir.TrimEnd("/")


            ftp.WorkDir = "/" & pstrDir


            ftp.Passive = True

            ftp.Connect()

            ' Progress events from the connection reach the file bar only through these handlers,
            ' which marshal onto the UI thread.
            AddHandler ftp.pgbRefresh, AddressOf pgbRefreshCall
            AddHandler ftp.CommandCompleted, AddressOf pgbComplite


            If ftp.IsConnected Then

                For Each objFile As MyCode In aryFileList
                    ' Each item starts again from the base folder, so the relative ChangeWorkDir
                    ' below resolves against it and not against the previous item's folder.
                    ftp.WorkDir = "/" & pstrDir

                    Try

                        objFile(0) = objFile(0).ToString.Replace("\", "/")

                        Dim pstrServerFullDir As String = objFile(0)
                        Dim pstrServerDir As String = pstrServerFullDir.Substring(0, pstrServerFullDir.Length - pstrServerFullDir.Split("/")(pstrServerFullDir.Split("/").Length - 1).Length)
                        objFile(0) = objFile(0).ToString.Split("/")(objFile(0).ToString.Split("/").Length - 1)

                        pstrServerDir = pstrServerDir.TrimStart("/")
                        pstrServerDir = pstrServerDir.TrimEnd("/")


                        If pstrServerDir.Length > 0 Then

                            ftp.ChangeWorkDir(pstrServerDir)

                            pstrServerDir = pstrServerDir

                        End If


                        ' With base folder base and server folder docs/img this gives
                        ' base/docs/img, compared against the current WorkDir without its leading
                        ' slash.
                        Dim strTmp = (pstrDir & "/" & pstrServerDir).TrimStart("/")
                        ' If the working folder did not reach base plus subfolder, the folder is
                        ' taken as missing. Each segment of both, the base folder too, is then
                        ' created and entered in turn from the server's root.
                        If strTmp <> ftp.WorkDir.TrimStart("/") Then

                            '없는 디렉토리명 생성변경해야.
                            ftp.WorkDir = "/"
                            For i As Integer = 0 To strTmp.Split("/").Length - 1

                                ftp.MakeDir(strTmp.Split("/")(i))
                                ftp.ChangeWorkDir(strTmp.Split("/")(i))


                            Next


                        End If

                        Select Case strJobDiv
                            Case "A"
                                ' fnText serves as the local path; a missing local file is skipped
                                ' and its done flag stays as it was.
                                If System.IO.File.Exists(objFile.fnText) Then
                                    If ftp.UploadFile(objFile.fnText, objFile(0)) Then
                                        objFile(1) = True
                                    End If
                                Else
                                    'No file to upload, just leave.
                                End If
                            Case "B"
                                If ftp.DownloadFile(objFile(0), objFile.fnText) Then
                                    objFile(1) = True
                                End If

                            Case "C"
                                ' Deletion marks the item done without checking any result from
                                ' Delete; only a thrown error skips the flag.
                                ftp.Delete(objFile(0))
                                objFile(1) = True


                        End Select

                    Catch ex As Exception

                        ' An error while still connected loses only this item and the loop
                        ' continues; a dropped connection ends the loop before the counter below
                        ' is incremented.
                        If Not ftp.IsConnected Then

                            blnConnectValid = False
                            Exit For

                        End If

                    End Try

                    ' Counts items attempted, not items that succeeded.
                    intDownCount += 1

                Next

            Else

                blnConnectValid = False

                Throw New Exception("fnRunBackMain_UPLoad Error1:접속실패")
            End If


        Catch ex As Exception

            ' A failed connection ends like a lost one: the dialog closes with Cancel below.
            blnConnectValid = False

        Finally
            Try
                ' Disconnect errors are swallowed so they cannot change the result set below.
                ftp.Disconnect()
            Catch ex As Exception

            End Try


        End Try

        ' OK only means the connection held; individual failures must be read from each item's
        ' done flag via fnGetFileList.
        If Not blnConnectValid Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If


    End Sub


    ''' <summary>
    ''' Called on CommandCompleted; the two empty strings make the UI handler reset the file bar
    ''' after stepping it.
    ''' </summary>
    Public Sub pgbComplite()
        fnTCP_ReceiveString("", "")
    End Sub

    ''' <summary>
    ''' The integer from pgbRefresh is passed only as text, which keeps the message non-empty so the
    ''' bar steps without resetting; its value never sets the bar position.
    ''' </summary>
    Public Sub pgbRefreshCall(ByVal sender As Integer)
        Dim msg As String = sender.ToString
        fnTCP_ReceiveString("", msg)
    End Sub

    Private Sub fnTCP_ReceiveString(ByVal strLogDiv As String, ByVal strMessage As String)

        Dim fnTCP_test As New fnTCP_ReceiveDelegate(AddressOf fnTCP_ReceiveStringReal)

        ' Invoke runs the update on the UI thread and waits for it, since the connection events
        ' fire on the worker thread.
        Invoke(fnTCP_test, (New Object() {strLogDiv, strMessage}))




    End Sub

    Private Sub fnTCP_ReceiveStringReal(ByVal strLogDiv As String, ByVal strMessage As String)
        pgbFile.PerformStep()
        pgbFile.Refresh()

        If strLogDiv = "" And strMessage = "" Then
            pgbFile.Value = 0

            pgbFile.Refresh()

        End If
    End Sub

    Public Delegate Sub fnTCP_ReceiveDelegate(ByVal strLogDiv As String, ByVal strMessage As String)

    Public Function fnGetConnectValide() As Boolean
        Return blnConnectValid
    End Function

    Public Function fnGetFileList() As ArrayList
        Return aryFileList
    End Function

    Public Property fnSetUpLoadTF() As Boolean
        Get
            Return (strJobDiv = "A")
        End Get
        Set(ByVal value As Boolean)
            ' Setting False is ignored; only True changes the job, to upload.
            If value = True Then
                strJobDiv = "A"
            End If

        End Set
    End Property

    Public Property fnSetstrJobDiv() As String
        Get
            Return strJobDiv
        End Get
        Set(ByVal value As String)
            strJobDiv = value
        End Set
    End Property
    
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Copies the worker's counter on each tick, so the overall bar trails the worker by at
        ' most one timer interval.
        pgbFileAll.Value = intDownCount
        lblFileCount.Text = intDownCount & " / " & aryFileList.Count
    End Sub
End Class
