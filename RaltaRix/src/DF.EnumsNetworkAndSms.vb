' Shared helpers on the partial DF class: enumerations used by other DF members (message kinds,
' date formats, grid cell validation types, list and export selectors), plus standalone routines.
' The routines register the program for Windows startup, map and unmap network drives through the
' WScript.Network COM object, look up an address for a coordinate through an XML web request, and
' queue SMS through a stored procedure. They share no state, and each call builds its own registry
' key, COM object or parameter array. The network routines report their outcome as the one-letter
' codes listed in the region comment. The SMS routines hand execution to DF.fnGetExecProcScalar
' and treat any result above zero as success.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Net.Mail

Partial Public Class DF

    ''' <summary>
    ''' Members carry no explicit values, so they run from 0 (MsgQuestionDelete) to 13
    ''' (MsgZDemoError). Inserting a member shifts every later value, which matters wherever the
    ''' numbers are stored or compared.
    ''' </summary>
    Enum MessageType
        MsgQuestionDelete   'DB삭제시 물어보는Msg
        MsgQuestionModify   'DB수정시 물어보는Msg
        MsgQuestionInsert   'DB입력시 물어보는Msg
        MsgCompliteDelete   'DB삭제 완료Msg
        MsgCompliteModify   'DB수정 완료Msg
        MsgCompliteInsert   'DB입력 완료Msg
        MsgFailDelete       'DB삭제 실패Msg
        MsgFailModify       'DB수정 실패Msg
        MsgFailInsert       'DB입력 실패Msg
        MsgClose            '폼닫기시 저장여부 Msg
        MsgEtcInformation   '기타 Information Msg
        MsgEtcExclamation   '기타 Exclamation
        MsgEtcQuestion      '기타 Question Msg
        MsgZDemoError       'zDemo의 Exe에서 호출할 경우 사용자에게 설명할 Msg
    End Enum

#Region "날짜 포맷 Enum"
    ''' <summary>
    ''' fnStringToDate,fnDateToString에서 날짜가 변환될 형식을 설정할때 사용
    ''' </summary>
    ''' <remarks></remarks>
    Enum DateFormat
        ''' <summary>
        ''' Values are explicit and not in declaration order: 17 is declared before 15 and 16. Code
        ''' must therefore rely on the numbers, not the position, and a new member needs an unused
        ''' number such as 19.
        ''' </summary>
        yyMMdd = 1          'yyMMdd
        yyMMddtthhmm = 2    'yyMMdd(hh:mm)
        tthhmm = 3          '(hh:mm)
        MMddHHmm = 4        'MMdd HH:mm
        HHmm = 5
        yyyyMMdd = 6
        MMdd = 7
        MMddHHmmss = 8
        YMD = 9             '년월일
        HHmmss = 10
        YYYYMM = 11
        mmss = 12
        yyMMddHHmm = 13
        yyyyMMddHHmm = 14
        yyyyMMddHHmmss = 17
        '2010.07.01 추가
        yyyyMMdd_dw = 15    '2010.07.01(화)
        MMdd_dw = 16        '07.01(화)
        History = 18
    End Enum

    Enum FormatWeek
        Kor = 1
        KorLong = 2
        Eng = 3
        EngLong = 4
    End Enum

#End Region

#Region "물류회사 Enum"
    ''' <summary>
    ''' Codes start at 1, so a zero value matches no member.
    ''' </summary>
    Enum LogisCompany
        SamsungHTH = 1
        Hanjin = 2
        Logen = 3
    End Enum
#End Region

    Enum enExcelOutput
        All = 1
        Checked = 2
        Selected = 3
    End Enum

    ''' <summary>
    ''' 그리드 셀 입력값 검사 형식 (0 문자열 1 숫자 2 날짜 11 숫자(,제외) 21 날짜(초제외))
    ''' </summary>
    Enum enCellDataType
        ''' <summary>
        ''' Numbering jumps from 14 to 21, so DateSecondCut is the only value above 14. Casting an
        ''' integer that is not listed gives an unnamed enum value, not an error.
        ''' </summary>
        [String] = 0
        Number = 1
        [Date] = 2
        Phone = 3
        TelNF = 4
        ClearText = 5
        JumiNo = 6
        BirthDay = 7
        BitCheck0 = 8
        BitCheck0Num = 9
        BitCheckNow = 10
        NumberUdfmt = 11
        BitCheckAllow = 12
        PhoneUdfmt = 13
        TelUdfmt = 14
        DateSecondCut = 21
    End Enum

    Enum ValidListItem
        SelectedItemsCount
        CheckedItemsCount
    End Enum

    Enum MessageList
        ''' <summary>
        ''' MsgElse is 10, which leaves 4 through 9 unassigned.
        ''' </summary>
        MsgNewAdd = 0
        MsgSave = 1
        MsgModify = 2
        MsgRemove = 3
        MsgElse = 10
    End Enum

#Region "네트워크 연결을 위한 변수 및 상수"

    '네트워크접속 완료      : A
    '이미 연결된 네트워크   : B
    '찾을수 없는 네트워크 정보 : D
    '해당 사용자의 접근 권한이 충분하지 않음.  : F
#End Region

#Region "자동로그인"
    ''' <summary>
    ''' Read-only overload that reports whether the machine-wide Run key holds a non-empty value
    ''' named strProgramName. GetValue with a default of "" turns a missing value into "", which
    ''' gives False. Any exception, such as a Nothing key when the path cannot be opened, is
    ''' swallowed and also gives False.
    ''' </summary>
    Public Shared Function fnSetAutoStart(ByVal strProgramName As String) As Boolean
        Dim blnCmpNumber As Boolean = False
        Try
            Dim strKeyName As String = "Software\\Microsoft\\Windows\\CurrentVersion\\Run"
            Dim SoftKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(strKeyName)
            '값을 읽기만 하므로 지정 키를 읽기 전용으로 연다. 관리자 권한이 없어도 열린다.

            blnCmpNumber = Not (SoftKey.GetValue(strProgramName, "").ToString = "")
            '부합하는 자식키를 찾아서 값을 돌려준다. 
        Catch ex As Exception
        End Try
        Return blnCmpNumber
    End Function

    '정상실행이 되려면 관리자 권한으로 실행해야한다.
    ''' <summary>
    ''' 자동로그인 레지스트리 설정
    ''' </summary>
    ''' <param name="strProgramName"></param>
    ''' <param name="blnAutoStartTF"></param>
    ''' <remarks></remarks>
    Public Shared Sub fnSetAutoStart(ByVal strProgramName As String, ByVal blnAutoStartTF As Boolean)
        Try
            Dim strKeyName As String = "Software\\Microsoft\\Windows\\CurrentVersion\\Run"
            ' Opening the LocalMachine key with writable True is the step that needs administrator
            ' rights. If it fails, the catch below shows the prompt instead of passing the error
            ' on.
            Dim SoftKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(strKeyName, True)
            '지정 키를 열고 쓰기권한을 사용한다. 읽기 전용은 false
            'SOFTWARE\Microsoft\Windows\CurrentVersion\Run
            'HKEY_LOCAL_MACHINE에다가 하면 모든 사용자의 윈도우 시작시 자동 실행합니다.
            'HKEY_CURRENT_USER에다가 하면 현재 사용자만 실행

            If blnAutoStartTF Then
                ' Stores the full path of the running executable, so the entry points at wherever
                ' this copy lives. Calling again overwrites the value.
                SoftKey.SetValue(strProgramName, Application.ExecutablePath)
                '키에 값 추가

            Else
                'bool값을 돌려줌 
                If Not SoftKey.GetValue(strProgramName) Is Nothing Then
                    ' The existence check is needed because DeleteValue(name) throws when the
                    ' value is absent. Without it, that error would land in the catch and wrongly
                    ' show the administrator prompt.
                    SoftKey.DeleteValue(strProgramName)
                End If
            End If

        Catch ex As Exception
            fnMessageBox(MessageType.MsgEtcInformation, "관리자권한으로 실행하세요.", "확인")
        End Try
    End Sub


#End Region


#Region "네트워크 드라이브 연결 및 해제"

#Region "네트워크 드라이브 연결 fnConnectNetDir"
    ''' <summary>
    ''' Maps a drive letter to a share and returns A on success, or B, D or F for three recognised
    ''' COM errors. Other failures are rethrown, wrapped with the share path and user. An empty
    ''' strID skips the mapping entirely yet still returns A.
    ''' </summary>
    Public Shared Function fnConnectNetDir(ByVal strDirAlpha As String, ByVal strIP As String, ByVal strID As String, _
                                           ByVal strPW As String) As String
        Dim strGetData As String = ""
        Try
            ' For example, "Z:" becomes "Z" and "Z:" is passed on, so callers may give the letter
            ' with or without the colon. strIP gets two leading backslashes, so "server\share"
            ' becomes "\\server\share".
            strDirAlpha = strDirAlpha.Replace(":", "")
            strIP = "\\" & strIP
            If strID <> "" Then

                Dim objShell As Object = CreateObject("WScript.Network")
                ' False asks WScript.Network not to remember the mapping in the user profile, so
                ' it does not persist past the current session.
                objShell.MapNetworkDrive(strDirAlpha & ":", strIP, False, strID, strPW)
                '네트워크 연결은 이 한줄이 전부다.
                objShell = Nothing
            End If
            strGetData = "A"
        Catch ex As System.Runtime.InteropServices.COMException

            ' ErrorCode holds the COM HRESULT. Only the three listed values become letters; every
            ' other value is rethrown.
            Select Case ex.ErrorCode
                Case -2147024811
                    '이미 연결된 네트워크이기 때문에 오류
                    strGetData = "B"
                Case -2147023570
                    strGetData = "D"
                Case -2147023694
                    strGetData = "F"

                ' The wrapper thrown here leaves the Try block, and the general Exception clause
                ' below does not catch it, so callers see the Error1 message.
                Case Else
                    '존재하지않는 네트워크 
                    Throw New Exception("fnConnectNetDir Error1:" & ex.Message & Chr(13) & Chr(10) & strIP & "/" & strID, ex)

            End Select

        Catch ex As Exception
            ' Reached for failures that are not COM errors, such as a Nothing strDirAlpha, which
            ' makes Replace throw.
            Throw New Exception("fnConnectNetDir Error:" & ex.Message & Chr(13) & Chr(10) & strIP & "/" & strID, ex)
        End Try
        Return strGetData
    End Function
#End Region

#Region "네트워크 드라이브 해제 섭함수 fnConnectNetDir"
    ''' <summary>
    ''' Unmaps the drive letter and returns A on success or B for the one recognised COM error;
    ''' anything else is rethrown wrapped. The letter is normalised the same way as in
    ''' fnConnectNetDir.
    ''' </summary>
    Public Shared Function fnConnectNetDirDis(ByVal strDirAlpha As String) As String
        Dim strGetData As String = ""
        Try
            strDirAlpha = strDirAlpha.Replace(":", "")
            Dim objShell As Object = CreateObject("WScript.Network")
            objShell.removenetworkdrive(strDirAlpha & ":")
            objShell = Nothing
            strGetData = "A"
        Catch ex As System.Runtime.InteropServices.COMException

            Select Case ex.ErrorCode
                Case -2147022646
                    '이미 해제된 네트워크이기 때문에 오류
                    strGetData = "B"

                Case Else
                    '존재하지않는 네트워크 
                    Throw New Exception("fnConnectNetDirDis Error1:" & ex.Message, ex)
            End Select

        Catch ex As Exception
            Throw New Exception("fnConnectNetDirDis Error:" & ex.Message, ex)
        End Try
        Return strGetData
    End Function
#End Region

#End Region

#Region "구글지도"

#Region "좌표에 의한 주소 구하기 fnGetAddressBYGps"
    ''' <summary>
    ''' 사용법: fnGetAddressBYGps(sngLon,sngLat) '지도 api 사용해서 구함-> 지도 프로그램만들면 유용하게 사용가능
    ''' </summary>
    ''' <param name="sngLon"></param>
    ''' <param name="sngLat"></param>
    ''' <returns></returns>
    ''' <remarks>
    '''
    ''' </remarks>
    Public Shared Function fnGetAddressBYGps(ByVal sngLon As Single, ByVal sngLat As Single)
        ' No return type is declared, so the function returns Object, holding either the address
        ' text or the coordinate-error text.
        Dim ds As New DataSet("ObjectList")
        Dim strGetAddress As String = ""
        Try
            ' Only the exact point (0, 0) is rejected, because the test uses And. A single zero
            ' coordinate, such as (127.0, 0.0), is still sent to the service.
            If sngLon = 0.0! And sngLat = 0.0! Then
                strGetAddress = "좌표오류"
            Else

                ' ReadXml fetches the URL and infers tables from the XML elements. The address is
                ' taken from column fullname in the first row of table rcode. If that table or row
                ' is absent, the lookup throws and is rewrapped below with the coordinates.
                ds.ReadXml("http://apis.daum.net/local/geo/coord2addr?apikey=YOUR_API_KEY&longitude=" _
                           & sngLon & "&latitude=" & sngLat & "&output=xml&inputCoordSystem=WGS84")
                strGetAddress = ds.Tables("rcode").Rows(0).Item("fullname")

            End If
        Catch ex As Exception
            Throw New Exception("fnGetAddressBYGps:" & ex.Message & Chr(13) & Chr(10) & sngLon & "/" & sngLat, ex)
        Finally

        End Try
        Return strGetAddress
    End Function

#End Region

#End Region

#Region "SMS 보내기 fnSmsSend_CRM"

    ''' <summary>
    ''' Queues one SMS through a fixed procedure name and fixed company key, sending ProgramCode as
    ''' both member name and program code. Returns True only when fnGetExecProcScalar gives a value
    ''' above zero.
    ''' </summary>
    Public Shared Function fnSmsSend_CRM(ByVal ConnectString As String, ByVal ProgramCode As String _
                                            , ByVal strMeText As String, ByVal strUseDiv As String _
                                            , ByVal PhoneNumber As String, ByVal Sender As String _
                                            , ByVal MsgText As String, ByVal blnReserveTF As Boolean, _
                                            ByVal dtSendDate As Date) As Boolean
        Dim blnCheck As Boolean = False
        Dim sendTF As Boolean = True

        Dim RowAffect As Integer = 0
        Dim PrarmSet() As SqlParameter
        ' Numbers shorter than 6 characters are rejected before any database call; for example,
        ' "12345" returns False.
        If PhoneNumber.Length < 6 Then
            sendTF = False
            Return False
        End If

        If sendTF Then
            ' The Sender argument is replaced by a fixed callback number, so the caller's value
            ' never reaches the procedure.
            Sender = "15990000"
            ' An array with upper bound 11 has 12 elements, which matches the 12 initialisers. VB
            ' requires these counts to agree, so adding a parameter also means raising the bound.
            RowAffect = DF.fnGetExecProcScalar(False, ConnectString, strMeText, "PJ_SMS..USP_Sms_Send", New SqlParameter(11) _
                                {New SqlParameter("@CompanyKey", "AA020crm0001"), _
                                 New SqlParameter("@UserIdx", 0), _
                                 New SqlParameter("@MemberIdx", 0), _
                                 New SqlParameter("@MemberName", ProgramCode), _
                                 New SqlParameter("@SendDiv1", strUseDiv), _
                                 New SqlParameter("@ProgramCode", ProgramCode), _
                                 New SqlParameter("@Phone", PhoneNumber), _
                                 New SqlParameter("@CallBack", Sender), _
                                 New SqlParameter("@Msg", MsgText), _
                                 New SqlParameter("@Msg_DIV", "00"), _
                                 New SqlParameter("@ReserveTF", blnReserveTF), _
                                 New SqlParameter("@SendDate", dtSendDate)})

            If RowAffect > 0 Then
                blnCheck = True
            End If
        Else
            blnCheck = False
        End If
        Return blnCheck
        'Sender To Tel Mstr
    End Function
#End Region

#Region "SMS 보내기 fnSmsSend_Admin"

    ''' <summary>
    ''' Same flow as fnSmsSend_CRM, but the procedure name and company key come from the caller and
    ''' MemberName is sent empty. strCallback is likewise overwritten with the fixed number before
    ''' the call.
    ''' </summary>
    Public Shared Function fnSmsSend_Admin(ByVal ConnectString As String, _
                                           ByVal strProc As String, ByVal strProgramCode As String _
                                          , ByVal strMeText As String, ByVal strCompanyKey As String _
                                          , ByVal strUseDiv As String _
                                          , ByVal strMobile As String _
                                          , ByVal strCallback As String _
                                          , ByVal strMsgText As String _
                                          , ByVal blnReserveTF As Boolean, _
                                          ByVal dtSendDate As Date) As Boolean
        Dim blnCheck As Boolean = False
        Dim sendTF As Boolean = True

        Dim RowAffect As Integer = 0
        Dim PrarmSet() As SqlParameter


        If strMobile.Length < 6 Then
            sendTF = False
            Return False
        End If

        If sendTF Then
            strCallback = "15990000"

            RowAffect = DF.fnGetExecProcScalar(False, ConnectString, strMeText, strProc, New SqlParameter(11) _
                                {New SqlParameter("@CompanyKey", strCompanyKey), _
                                 New SqlParameter("@UserIdx", 0), _
                                 New SqlParameter("@MemberIdx", 0), _
                                 New SqlParameter("@MemberName", ""), _
                                 New SqlParameter("@SendDiv1", strUseDiv), _
                                 New SqlParameter("@ProgramCode", strProgramCode), _
                                 New SqlParameter("@Phone", strMobile), _
                                 New SqlParameter("@CallBack", strCallback), _
                                 New SqlParameter("@Msg", strMsgText), _
                                 New SqlParameter("@Msg_DIV", "00"), _
                                 New SqlParameter("@ReserveTF", blnReserveTF), _
                                 New SqlParameter("@SendDate", dtSendDate)})

            ' A result of 0 or below leaves blnCheck False.
            If RowAffect > 0 Then
                blnCheck = True
            End If
        Else
            blnCheck = False
        End If
        Return blnCheck
        'Sender To Tel Mstr
    End Function
#End Region

End Class
