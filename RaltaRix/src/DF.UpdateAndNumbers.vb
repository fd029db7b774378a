' Shared helpers decide at startup whether the program's files need updating, and convert or
' format numbers. fnInitProgramUpdate and fnInitProgramUpdateDB each follow the same path. First
' they swap in a pending copy of their updater executable from the Update folder. Then they load a
' list of files, from XML at strProgramInfo or from a stored procedure. Each enabled local file is
' compared with the list by version or by modification time, and the updater is started with
' command-line arguments when any entry needs updating. fnInitProgramUpdateMustCheck runs the same
' comparison without launching anything, and the remaining functions are independent number
' converters and formatters.
Imports System.Data.SqlClient
Imports System.IO


Partial Public Class DF

#Region "자동업데이트"


    ''' <summary>
    ''' The returned string is either the server address or a status code. With no error it is
    ''' "ip,port", or just the ip when SetPort is empty, so SetIp "srv" and SetPort "9000" give
    ''' "srv,9000". Otherwise it is the code as text: "-1" means the server status is off, "100"
    ''' means the project was not matched, "-2" means a failure after matching, and "1" means the
    ''' updater was started.
    ''' </summary>
    Public Shared Function fnInitProgramUpdate(ByVal ProjectCode As String, ByVal ExecFileName As String, _
                                               ByVal EtcPara As String, ByVal UpdateCheckTF As Boolean) As String


        Dim strReturnValue As String = ""
        ' Status code that is returned in place of the address whenever it ends up nonzero.
        Dim intError As Integer = 0

        Dim ProjectTitle As String = ""
        Dim ProjectXmlUri As String = ""

        ' Set by any enabled list entry whose local file is missing, older or outdated; only its
        ' final value matters after the loop.
        Dim UpdateProgram As Boolean = False
        Dim UpdateSiteEnabled As Boolean = True
        Dim SetIp As String = ""
        Dim SetPort As String = ""

        Dim dsUpdate As New DataSet("ObjectList")
        Dim dr As DataRow

        Dim ProjectFound As Boolean = False

        Try
            'AUpdater 파일 변경처리
            If IO.File.Exists(Application.StartupPath & "\Update\AUpdater.exe") = True Then
                Dim intCheck As Integer = 0
                Dim SelectProcess() As Process = Process.GetProcessesByName("AUpdater")
                If SelectProcess.Length > 0 Then
                    SelectProcess(0).Kill()
                    SelectProcess(0).WaitForExit(5000)
                    Do While (SelectProcess(0).HasExited = False Or intCheck < 5)
                        System.Threading.Thread.Sleep(500)
                        intCheck = intCheck + 1
                    Loop
                End If
                ' File.Delete does not throw when the file is absent, and File.Move fails if the
                ' target exists, so deleting first lets the move succeed either way.
                System.IO.File.Delete(Application.StartupPath & "\AUpdater.exe")
                System.IO.File.Move(Application.StartupPath & "\Update\AUpdater.exe", Application.StartupPath & "\AUpdater.exe")
            End If
        Catch ex As Exception
            Call fnErrorReportNcontrol("DF:fnInitProgramUpdate:1", ex)
        End Try


        Try

            '업데이트 목록을 가져옴
            dsUpdate.Reset()
            ' The master document must contain a Project table; each row maps a ProgramCode to a
            ' title and to the address of that project's own XML.
            dsUpdate.ReadXml(strProgramInfo)

            'Project가 존재하는지 확인
            For Each dr In dsUpdate.Tables("Project").Rows
                ' The match ignores case, and the first matching row wins.
                If dr("ProgramCode").ToString.ToUpper = ProjectCode.ToUpper Then
                    ProjectTitle = dr("ProjectTitle").ToString
                    ProjectXmlUri = dr("XmlAddress").ToString
                    ProjectFound = True
                    Exit For
                End If
            Next

            If ProjectFound = False Then
                ' This lands in the outer Catch while ProjectFound is still False, which turns it
                ' into status 100.
                Throw New Exception("업데이트 정책에 포함되지 않은 프로그램입니다.")
            End If

            dsUpdate.Reset()
            ' The project document must hold a ServerConfig table whose first row carries
            ' ServerStatus, SetIp and SetPort. A missing table or row throws after ProjectFound is
            ' set, giving status -2.
            dsUpdate.ReadXml(ProjectXmlUri)

            ' ServerStatus must convert with CBool, for example "True", "False" or a number, where
            ' 0 means off.
            UpdateSiteEnabled = CBool(dsUpdate.Tables("ServerConfig").Rows(0).Item("ServerStatus"))
            If UpdateSiteEnabled = False Then
                MsgBox("지금은 서버 점검중으로 " & ProjectTitle & " 서비스 이용할 수 없습니다.", MsgBoxStyle.Exclamation)
                intError = -1
            End If

            If (intError = 0) Then
                SetIp = dsUpdate.Tables("ServerConfig").Rows(0).Item("SetIp").ToString()
                SetPort = dsUpdate.Tables("ServerConfig").Rows(0).Item("SetPort").ToString()

                If SetPort.Length > 0 Then
                    strReturnValue = SetIp & "," & SetPort
                Else
                    strReturnValue = SetIp
                End If
            End If

            ' File comparison only happens when the caller asks for it and the server is
            ' available.
            If UpdateCheckTF = True AndAlso intError = 0 Then

                Dim ObjectName As String = ""
                Dim ObjectType As String = ""
                Dim ObjectSize As String = ""
                Dim Location As String = ""
                Dim Version As String = ""
                Dim MakeDate As String = ""

                '업데이트 프로그램 수행여부 확인
                Try
                    For Each dr In dsUpdate.Tables("UpdateList").Rows
                        ' Each row has its own Try, so a malformed row is skipped without stopping
                        ' the scan of the rest. A bad Version string or a date that cannot be
                        ' converted causes this.
                        Try

                            If CBool(dr("EnableTF")) = True Then
                                ObjectName = dr("ObjectName").ToString
                                ObjectType = dr("ObjectType").ToString
                                ObjectSize = dr("ObjectSize").ToString
                                Location = dr("Location").ToString
                                Version = dr("Version").ToString
                                MakeDate = dr("MakeDate").ToString

                                '운영DB 수정전 업데이트 처리
                                If ObjectType <> "F" Then
                                    Dim file As New FileInfo(Application.StartupPath & "\" & Location & "\" & ObjectName)
                                    Dim Descoption As String = ""
                                    Dim ModifyDate As DateTime

                                    Dim FileVersion As String = ""

                                    '동기화 대상 파일이 존재하지 않으면 동기화여부 체크
                                    If file.Exists = False Then
                                        UpdateProgram = True
                                        Exit For
                                    Else
                                        FileVersion = FileVersionInfo.GetVersionInfo(file.FullName).FileVersion
                                        ' Files without a version resource count as 1.0, so any
                                        ' listed version above 1.0 triggers an update for them.
                                        If FileVersion Is Nothing Then FileVersion = "1.0"
                                        ModifyDate = file.LastWriteTime

                                        '파일의 버전을 체크하여 업데이트항목이 있으면 실행
                                        If (ObjectType.ToLower = "exe" Or ObjectType.ToLower = "dll") AndAlso New System.Version(Version) > New System.Version(FileVersion) Then
                                            UpdateProgram = True
                                        Else
                                            '파일의 수정일자를 체크하여 업데이트항목이 있으면 실행
                                            If IsDate(MakeDate) = False Then
                                                MakeDate = MakeDate.Replace("오후", "").Replace("오전", "").Replace("AM", "").Replace("PM", "")
                                            End If

                                            ' And does not short-circuit, so the date conversion
                                            ' runs for every non-version case and throws (skipping
                                            ' the row) if MakeDate still cannot be read.
                                            If CType(MakeDate, Date) > ModifyDate And ObjectType.ToLower <> "exe" And ObjectType.ToLower <> "dll" Then
                                                UpdateProgram = True
                                            End If
                                        End If

                                    End If
                                Else
                                    ' The folder path joins Location and ObjectName with no
                                    ' separator, so Location must end with its own backslash for
                                    ' nested folders.
                                    If IO.Directory.Exists(Application.StartupPath & "\" & Location & ObjectName) = False Then
                                        IO.Directory.CreateDirectory(Application.StartupPath & "\" & Location & ObjectName)
                                    End If
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                Catch ex As Exception

                End Try
            End If

        Catch ex As Exception
            ' ProjectFound tells a failure before any match apart from one after it. A missing
            ' strProgramInfo document or Project table also gives 100.
            If ProjectFound = False Then
                UpdateProgram = False
                intError = 100
            Else
                intError = -2
            End If
        End Try

        'AUpdater 실행
        Try
            If UpdateProgram = True AndAlso intError = 0 Then
                If IO.File.Exists(Application.StartupPath & "\AUpdater.exe") Then
                    ' An empty name defaults to ProjectCode plus ".exe"; otherwise ".exe" is
                    ' removed and re-added, so "App" and "App.exe" both become "App.exe".
                    If ExecFileName.Length = 0 Then
                        ExecFileName = ProjectCode & ".exe"
                    Else
                        ExecFileName = ExecFileName.Replace(".exe", "") & ".exe"
                    End If


                    ' The updater receives project code, executable name and extra parameters
                    ' separated by spaces; status 1 tells the caller it was started.
                    Process.Start(Application.StartupPath & "\AUpdater.exe", ProjectCode & " " & ExecFileName & " " & EtcPara)
                    intError = 1
                Else
                    ' When the updater is absent only a message is shown; intError stays 0, so the
                    ' address is still returned.
                    MsgBox("자동 업데이트를 실행할 수 없습니다." & vbCrLf & "최신 버전을 다운로드 받아 새로 설치하시기 바랍니다.[ErrorCode=100]", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            Call fnErrorReportNcontrol("DF:fnInitProgramUpdate:3", ex)
        End Try
        If intError <> 0 Then
            ' The Integer is converted implicitly to text, for example -2 becomes "-2".
            strReturnValue = intError
        End If
        Return strReturnValue

    End Function

    ''' <summary>
    ''' Returns True when any enabled entry returned by the stored procedure for ProjectCode is
    ''' missing locally or outdated, and warns the user in that case. The per-entry rules match
    ''' fnInitProgramUpdate. Any failure in the query yields False, so errors never block startup.
    ''' </summary>
    Public Shared Function fnInitProgramUpdateMustCheck(ByVal ProjectCode As String, ByVal strDB As String) As Boolean
        '필수 업데이트 항목 체크

        Dim UpdateProgram As Boolean = False
        Try
            Dim SchemaOnly As Boolean = False
            Dim dtTable As DataTable = fnGetExecProcSELECT(SchemaOnly, strDB, "fnInitProgramUpdateMustCheck", "PJ_PublicServiceDB..USP_Program_Updater_SELECT", New SqlParameter("@ProgramCode", ProjectCode))

            '전산파일 등록 버전과 실제 파일의 버전정보를 확인하여 업데이트 필요한 부분 확인
            Try
                For Each dr As DataRow In dtTable.Rows
                    ' A row that fails its version or date conversion is skipped, and the rest are
                    ' still checked.
                    Try
                        If CBool(dr("EnableTF")) = True Then
                            Dim ObjectName As String = dr("ObjectName").ToString
                            Dim ObjectType As String = dr("ObjectType").ToString
                            Dim ObjectSize As String = dr("ObjectSize").ToString
                            Dim Location As String = dr("Location").ToString
                            Dim Version As String = dr("Version").ToString
                            Dim MakeDate As String = dr("MakeDate").ToString

                            '운영DB 수정전 업데이트 처리
                            If ObjectType <> "F" Then
                                Dim file As New FileInfo(Application.StartupPath & "\" & Location & "\" & ObjectName)
                                Dim Descoption As String = ""
                                Dim ModifyDate As DateTime

                                Dim FileVersion As String = ""

                                '동기화 대상 파일이 존재하지 않으면 동기화여부 체크
                                If file.Exists = False Then
                                    UpdateProgram = True
                                    ' A missing file settles the answer, so the loop ends at once.
                                    Exit For
                                Else
                                    FileVersion = FileVersionInfo.GetVersionInfo(file.FullName).FileVersion
                                    ' Unversioned files count as 1.0, as in fnInitProgramUpdate.
                                    If FileVersion Is Nothing Then FileVersion = "1.0"
                                    ModifyDate = file.LastWriteTime

                                    '파일의 버전을 체크하여 업데이트항목이 있으면 실행
                                    If (ObjectType.ToLower = "exe" Or ObjectType.ToLower = "dll") AndAlso New System.Version(Version) > New System.Version(FileVersion) Then
                                        UpdateProgram = True
                                    Else
                                        '파일의 수정일자를 체크하여 업데이트항목이 있으면 실행
                                        If IsDate(MakeDate) = False Then
                                            MakeDate = MakeDate.Replace("오후", "").Replace("오전", "").Replace("AM", "").Replace("PM", "")
                                        End If

                                        If CType(MakeDate, Date) > ModifyDate And ObjectType.ToLower <> "exe" And ObjectType.ToLower <> "dll" Then
                                            UpdateProgram = True
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception
                ' A failure while iterating discards any True already found and reports no
                ' required update.
                UpdateProgram = False
            End Try

        Catch ex As Exception
            UpdateProgram = False
        End Try
        If UpdateProgram = True Then
            ' The warning is shown here, so callers only need the returned flag.
            MsgBox("필수 없데이트가 남아 있습니다. 업데이트 하세요." & vbCrLf & "업데이트가 정상적으로 진행되지 않으면 재설치 해주세요.", MsgBoxStyle.Exclamation)
        End If

        Return UpdateProgram
    End Function

    ''' <summary>
    ''' This variant reads the list from USP_Update_SELECT through strConnectString and launches
    ''' AUpdaterIM. It returns "" when nothing needs updating or the updater is absent, "1" after
    ''' launching, and "100" when the list cannot be read. No server address or maintenance check is
    ''' involved.
    ''' </summary>
    Public Shared Function fnInitProgramUpdateDB(ByVal strConnectString As String, ByVal ExecFileName As String, ByVal UpdateCheckTF As Boolean, Optional ByVal EtcPara As String = "") As String

        Dim strReturnValue As String = ""
        Dim intError As Integer = 0

        Dim ProjectTitle As String = ""
        Dim ProjectXmlUri As String = ""

        Dim UpdateProgram As Boolean = False
        Dim UpdateSiteEnabled As Boolean = True
        Dim SetIp As String = ""
        Dim SetPort As String = ""

        Dim ProjectFound As Boolean = False
        Dim dtUpdate As DataTable

        'AUpdaterIM 파일 변경처리
        Try
            ' Same swap as for the other updater: kill the running copy, delete it, and move in
            ' the pending one.
            If IO.File.Exists(Application.StartupPath & "\Update\AUpdaterIM.exe") = True Then
                Dim intCheck As Integer = 0
                Dim SelectProcess() As Process = Process.GetProcessesByName("AUpdaterIM")
                If SelectProcess.Length > 0 Then
                    SelectProcess(0).Kill()
                    SelectProcess(0).WaitForExit(5000)
                    Do While (SelectProcess(0).HasExited = False Or intCheck < 5)
                        System.Threading.Thread.Sleep(500)
                        intCheck = intCheck + 1
                    Loop
                End If
                System.IO.File.Delete(Application.StartupPath & "\AUpdaterIM.exe")
                System.IO.File.Move(Application.StartupPath & "\Update\AUpdaterIM.exe", Application.StartupPath & "\AUpdaterIM.exe")
            End If
        Catch ex As Exception
            Call fnErrorReportNcontrol("DF:fnInitProgramUpdate:1", ex)
        End Try

        Try
            '업데이트 목록을 가져옴
            dtUpdate = fnGetExecProcSELECT(False, strConnectString, "fnInitProgramUpdateDB", "USP_Update_SELECT")

            ' Without UpdateCheckTF the list is still queried, so a query failure still returns
            ' "100", but no files are compared.
            If UpdateCheckTF = True Then

                Dim FileName As String = ""
                Dim FileType As String = ""
                Dim FileSize As String = ""
                Dim Location As String = ""
                Dim Version As String = ""
                Dim RegDate As String = ""

                '업데이트 프로그램 수행여부 확인
                Try
                    For Each dr As DataRow In dtUpdate.Rows
                        Try

                            ' Only rows with UpdateTF true are checked; the column names differ
                            ' from the XML list.
                            If CBool(dr("UpdateTF")) = True Then
                                FileName = dr("FileName").ToString
                                FileType = dr("FileType").ToString
                                FileSize = dr("FileSize").ToString
                                Location = dr("Location").ToString
                                Version = dr("Version").ToString
                                RegDate = dr("RegDate").ToString

                                '운영DB 수정전 업데이트 처리
                                If FileType <> "F" Then
                                    Dim file As New FileInfo(Application.StartupPath & "\" & Location & "\" & FileName)
                                    Dim Descoption As String = ""
                                    Dim ModifyDate As DateTime

                                    Dim FileVersion As String = ""

                                    '동기화 대상 파일이 존재하지 않으면 동기화여부 체크
                                    If file.Exists = False Then
                                        UpdateProgram = True
                                        Exit For
                                    Else
                                        ' FileVersion may be Nothing here; the If below treats it
                                        ' as "0.0", so any valid listed version is newer.
                                        FileVersion = FileVersionInfo.GetVersionInfo(file.FullName).FileVersion
                                        ModifyDate = file.LastWriteTime

                                        '파일의 버전을 체크하여 업데이트항목이 있으면 실행
                                        If ((FileType = "exe" Or FileType = "dll") AndAlso New System.Version(Version) > New System.Version(If(FileVersion, "0.0"))) Or (CType(RegDate, Date) > ModifyDate And FileType <> "exe" And FileType <> "dll") Then
                                            UpdateProgram = True
                                            Exit For
                                        End If
                                    End If
                                Else
                                    If IO.Directory.Exists(Application.StartupPath & "\" & Location & FileName) = False Then
                                        IO.Directory.CreateDirectory(Application.StartupPath & "\" & Location & FileName)
                                    End If
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception
            ' ProjectFound is never set in this function, so any failure in the block above gives
            ' 100.
            If ProjectFound = False Then
                UpdateProgram = False
                intError = 100
            Else
                intError = -2
            End If
        End Try

        Try
            '접속정보 DB
            Dim BizConnect As String = ""
            Dim item As String
            ' Connection string keys are turned into updater switches in the order they appear.
            ' For example, "Data Source=srv;Initial Catalog=Biz;User ID=u;Password=p" gives "
            ' -IP=srv -DB=Biz -ID=u -PW=p". Other keys are ignored. An empty segment after a
            ' trailing ";" has key "", matches no case, and so never indexes a missing value.
            For Each item In strConnectString.Split(";")
                Select Case item.Split("=")(0).ToString.Trim.ToUpper
                    Case "USER ID"
                        BizConnect &= " -ID=" & item.Split("=")(1)
                    Case "PASSWORD"
                        BizConnect &= " -PW=" & item.Split("=")(1)
                    Case "DATA SOURCE"
                        BizConnect &= " -IP=" & item.Split("=")(1)
                    Case "INITIAL CATALOG"
                        BizConnect &= " -DB=" & item.Split("=")(1)
                End Select
            Next

            'AUpdateIM 실행
            If UpdateProgram = True AndAlso intError = 0 Then
                If IO.File.Exists(Application.StartupPath & "\AUpdaterIM.exe") Then
                    ' ExecFileName has no default here; ".exe" is normalised as in
                    ' fnInitProgramUpdate.
                    ExecFileName = ExecFileName.Replace(".exe", "") & ".exe"

                    ' The first argument is "-LP=" plus the executable name, followed by the
                    ' connection switches and the extra parameters.
                    Process.Start(Application.StartupPath & "\AUpdaterIM.exe", "-LP=" & ExecFileName & " " & BizConnect & " " & EtcPara)
                    intError = 1
                Else
                    MsgBox("자동 업데이트를 실행할 수 없습니다." & vbCrLf & "최신 버전을 다운로드 받아 새로 설치하시기 바랍니다.[ErrorCode=100]", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            Call fnErrorReportNcontrol("DF:fnInitProgramUpdate:3", ex)
        End Try

        If intError <> 0 Then
            strReturnValue = intError
        End If

        Return strReturnValue

    End Function

#End Region


#Region "숫자변환"

    ''' <summary>
    ''' Each "1" adds 2 raised to its distance from the right end; any other character counts as 0.
    ''' For example, "1011" gives 1 + 2 + 8 = 11. On error, such as a null string or more than 31
    ''' bits, the failure is logged and the sum reached so far is returned.
    ''' </summary>
    Public Shared Function fnConvertNumber2to10(ByVal str2Number As String) As Integer
        Dim intResult As Integer = 0
        Try
            Dim i As Integer
            For i = str2Number.Length - 1 To 0 Step -1
                If str2Number.Substring(i, 1) = "1" Then
                    intResult = intResult + (2 ^ (str2Number.Length - 1 - i))
                End If
            Next

        Catch ex As Exception
            Call fnErrorReportNcontrol("DF:fnConvertNumber2to10:1", ex)
        Finally

        End Try
        Return intResult
    End Function

    ''' <summary>
    ''' Builds the binary text by repeated division by 2, putting each remainder in front. For
    ''' example, 6 goes 0, then 10, then 110. Zero or negative input never enters the loop and
    ''' returns "0", and non-numeric input returns "".
    ''' </summary>
    Public Shared Function fnConvertNumber10to2(ByVal int10Number As String) As String
        Dim str2Result As String = ""
        Dim intings As Integer = 0
        Dim intNumber As Integer = 0
        Try
            If IsNumeric(int10Number) = True Then
                ' The conversion to Integer rounds fractions to the nearest even number, so "2.5"
                ' becomes 2 and "3.5" becomes 4.
                intings = CType(int10Number, Integer)
                Do While intings > 0
                    intNumber = intings Mod 2
                    intings = Int(intings / 2)

                    str2Result = CStr(intNumber) & str2Result
                Loop
                str2Result = str2Result.TrimStart("0")
                If str2Result.Length = 0 Then
                    str2Result = CStr(0)
                End If
            End If

        Catch ex As Exception
            Call fnErrorReportNcontrol("DF:fnConvertNumber10to2:1", ex)
        Finally

        End Try
        Return str2Result
    End Function

    ''' <summary>
    ''' Each character is read as a hex digit through an "&amp;H" conversion and weighted by 16 to
    ''' the power of its distance from the right. For example, "1F" gives 15*1 + 1*16 = 31. Unlike
    ''' the other converters, errors are re-thrown wrapped with the function name instead of being
    ''' logged.
    ''' </summary>
    Public Shared Function fnConvertNumber16to10(ByVal str16Number As String) As Int64
        Dim int64Result As Int64 = 0
        Try
            Dim i As Integer
            For i = str16Number.Length - 1 To 0 Step -1
                int64Result = int64Result + (16 ^ (str16Number.Length - 1 - i) * CType("&H" & str16Number.Substring(i, 1), Int32))
            Next
        Catch ex As Exception
            Throw New Exception("fnConvertNumber16to10", ex)
        Finally

        End Try
        Return int64Result
    End Function

    Public Shared Function fnConvertNumber10to16(ByVal int10Number As String) As String
        Dim str16Result As String = ""

        Try
            ' The "X" format gives upper-case hex with no prefix; negative values come out in
            ' two's complement, for example -1 gives "FFFFFFFF". On failure the result stays "".
            str16Result = String.Format("{0:X}", CType(int10Number, Int32))
        Catch ex As Exception
            Call fnErrorReportNcontrol("DF:fnConvertNumber10to2:1", ex)
        Finally

        End Try
        Return str16Result
    End Function

#End Region

#Region "값Format"
    Public Shared Function fnFormatNothingToNULL(ByVal objItem As Object) As Object
        ' Turns Nothing into DBNull.Value so the result can be passed as a database parameter
        ' value; every other value, including an empty string, passes through unchanged.
        Return IIf(objItem Is Nothing, DBNull.Value, objItem)
    End Function

    ''' <summary>
    ''' Spells a number in Korean numerals. i counts digit positions from the right, starting at 1.
    ''' Each nonzero digit adds its syllable, then thousand, hundred or ten according to i Mod 4. At
    ''' positions 5, 9 and 13 the group word is appended only if a nonzero digit appeared since the
    ''' last group. For example, 12005 gives 일만이천오. Zero gives "", and a leading minus sign is
    ''' skipped.
    ''' </summary>
    Public Shared Function fnFormatNumtoKor(ByVal intNumber As Integer) As String
        Dim strNumber As String
        Dim intLength As Integer
        Dim i As Integer
        Dim strWork As String = ""
        Dim blnWork As Boolean = False

        strNumber = CStr(intNumber)
        intLength = Len(strNumber)

        For i = intLength To 1 Step -1
            Dim strWork2 As String = Mid(strNumber, intLength - i + 1, 1)
            If Val(strWork2) <> 0 Then

                ' Val of the digit picks its syllable by 1-based position in the nine-character
                ' string.
                strWork &= Mid("일이삼사오육칠팔구", CType(Val(strWork2), Integer), 1)

                Select Case (i Mod 4)
                    Case 0
                        strWork &= "천"
                    Case 3
                        strWork += "백"
                    Case 2
                        strWork += "십"
                End Select
                blnWork = True
            End If

            ' blnWork stops a group word from being written for an all-zero group, so 100000000
            ' gives 일억 without a trailing 만.
            If blnWork = True Then
                Select Case (i)
                    Case 5 + 8
                        strWork += "조"
                        blnWork = False
                    Case 5 + 4
                        strWork += "억"
                        blnWork = False
                    Case 5 + 0
                        strWork += "만"
                        blnWork = False
                End Select
            End If
        Next
        Return strWork

    End Function

    ''' <summary>
    ''' Removes thousands separators and returns a Double, so any fractional part is kept; for
    ''' example, "1,234.5" gives 1234.5. Empty, non-numeric or null input returns 0.
    ''' </summary>
    Public Shared Function fnFormatInteger(ByVal Value As String) As Double
        Dim intValue As Double
        Dim TmpValue As String

        Try
            TmpValue = Value.Replace(",", "")

            '빈문자열일 경우 데이터 형변환 오류발생으로 인해 처리함
            If TmpValue.Length = 0 Then
                Return 0
            Else
                If IsNumeric(TmpValue) = False Then
                    Return 0
                End If
            End If

            intValue = CType(TmpValue, Double)

        Catch ex As Exception
            intValue = 0
        End Try

        Return intValue
    End Function

    '정수 Format 설정
    Public Shared Function fnFormatComma(ByVal intValue As String, Optional ByVal UnderDotCount As Integer = 2, _
                                         Optional ByVal blnForeZero As Boolean = False, Optional ByVal blnZeroToNull As Boolean = False) As String
        ' Non-numeric, blank or exactly "0" input gives "0". Anything else is formatted with
        ' thousands separators and UnderDotCount decimals under the current culture. For example,
        ' "1234.5" with 2 decimals gives "1,234.50" when blnForeZero pads with zeros, and
        ' "1,234.5" when it does not, because "#" drops trailing zeros.
        Dim RtnValue As String = ""
        Try
            Try
                '문자열일 경우 0 처리
                If IsNumeric(intValue) = False Then
                    RtnValue = "0"

                ElseIf Trim(intValue) = "" Or intValue = "0" Then
                    RtnValue = "0"

                Else
                    If blnForeZero = True Then
                        RtnValue = Format(Val(CDbl(intValue)), "#,##0." & StrDup(UnderDotCount, "0")).ToString()
                    Else
                        RtnValue = Format(Val(CDbl(intValue)), "#,##0." & StrDup(UnderDotCount, "#")).ToString()
                    End If
                End If

            Catch ex As Exception
                ' A formatting failure, such as a negative UnderDotCount making StrDup throw, also
                ' yields "0".
                RtnValue = "0"
            End Try
        Catch ex As Exception
            RtnValue = intValue
        End Try

        ' Only the exact result "0" is blanked; for example, "0.0" with blnForeZero becomes "0.00"
        ' and is kept.
        If blnZeroToNull = True Then
            If RtnValue = "0" Then
                RtnValue = ""
            End If
        End If

        Return RtnValue
    End Function

#End Region

End Class
