' Opens web pages in a late-bound COM browser window, optionally posting form fields, and builds
' courier tracking links that open through it; it also selects and validates DataGridView cells.
' fnViewLogisInfo turns a carrier name or enum value into a tracking URL and hands it to
' fnViewWebPage with no form fields. fnGridViewValideCheck applies each condition to every
' committed row, rewriting cells into normalized forms as it goes. On the first failure it shows a
' message, calls fnGridViewCellSelect to put the cursor on the bad cell and returns False. The
' fnExcelOutput overloads fill in defaults and forward to the eight-argument fnExcelOutput.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Partial Public Class DF
    Public Shared Sub fnViewWebPage(ByVal LinkURL As String, ByVal ParamArray pa() As MyCode)

        ' Declared outside the Try so the outer Catch can add the posted text to its error
        ' message.
        Dim strPostData As String = ""
        Try
            Dim strURL As String = LinkURL
            ' The object is late bound, so Navigate2 and Visible are resolved at run time, and a
            ' missing member fails only when it is called.
            Dim oIE As Object = CreateObject("InternetExplorer.Application")
            Dim flag As Long = 0
            Dim strTargetFrame As String = vbNullString
            Dim strPostData2 As Object
            Dim strHeaders As String
            ' An error while building pairs is ignored. Pairs appended before the error are still
            ' posted.
            Try
                For Each mycd As MyCode In pa
                    ' Each MyCode item supplies the field name through fnText and the value
                    ' through its first index. Every & and = is stripped from both, so neither can
                    ' split or add a pair. Other characters are not percent-encoded. Example: name
                    ' "qty" and value "a=b&c" append "&qty=abc".
                    strPostData &= "&" & mycd.fnText.Replace("&", "").Replace("=", "") & "=" & mycd(0).ToString.Replace("&", "").Replace("=", "")
                Next
                ' Every pair is written with a leading "&", so trimming the front leaves
                ' "qty=abc&x=1" rather than "&qty=abc&x=1".
                strPostData = strPostData.TrimStart("&")
            Catch ex As Exception

            End Try
            flag = 0
            strTargetFrame = vbNullString
            ' Encoding.UTF8 keeps non-ASCII characters, including Hangul, in the posted body.
            strPostData2 = System.Text.Encoding.UTF8.GetBytes(strPostData)
            ' This header makes the server read the UTF-8 bytes as name=value pairs joined by &.
            strHeaders = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
            oIE.Navigate2(strURL, flag, strTargetFrame, strPostData2, strHeaders)
            ' The window is shown only after navigation has been requested.
            oIE.Visible = True
        Catch ex As Exception
            ' The inner exception is kept, and the URL and post text are added so the failing
            ' request can be seen.
            Throw New Exception("fnViewWebPage Error:" & ex.Message & vbCrLf & LinkURL & vbCrLf & strPostData, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Only three exact Korean carrier strings are recognized. Any other text, including a spacing
    ''' variant, returns without opening anything.
    ''' </summary>
    Public Shared Sub fnViewLogisInfo(ByVal strLogis As String, ByVal strLogiseNumber As String)
        Dim key As String = strLogis
        Select Case key
            Case "삼성HTH"
                fnViewLogisInfo(LogisCompany.SamsungHTH, strLogiseNumber)
            Case "한진택배"
                fnViewLogisInfo(LogisCompany.Hanjin, strLogiseNumber)
            Case "로젠택배"
                fnViewLogisInfo(LogisCompany.Logen, strLogiseNumber)
        End Select
    End Sub

    ''' <summary>
    ''' Every exception ends in the empty Catch, including the NullReferenceException from a Nothing
    ''' tracking number, so callers never see an error here.
    ''' </summary>
    Public Shared Sub fnViewLogisInfo(ByVal enLogis As LogisCompany, ByVal strLogiseNumber As String)
        Dim strLogisURL As String = ""
        Try
            ' Hyphens are removed before the length test, so "12-345-678" is sent as "12345678". A
            ' number made only of hyphens opens nothing.
            strLogiseNumber = strLogiseNumber.Replace("-", "")
            If strLogiseNumber.Length > 0 Then
                Select Case enLogis
                    Case LogisCompany.SamsungHTH
                        '1. 삼성
                        strLogisURL = "https://cjhth.com/homepage/searchTraceGoods/SearchTraceDtdShtno.jhtml?dtdShtno=" & strLogiseNumber
                    Case LogisCompany.Hanjin
                        '2. 한진택배
                        strLogisURL = "http://www.hanjinexpress.hanjin.net/customer/plsql/hddcw07.result?wbl_num=" & strLogiseNumber
                    Case LogisCompany.Logen
                        '3. 로젠택배
                        strLogisURL = "https://www.ilogen.com/iLOGEN.Web/TRACE/TraceDetail.aspx?slipno=" & strLogiseNumber & "&id=&dtto=&dtfrom=&gubun=fromview&oldnew=NEW"
                End Select
                ' No ParamArray items are passed, so the posted body is the UTF-8 bytes of an
                ' empty string.
                fnViewWebPage(strLogisURL)
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "DataGridView"

    Public Shared Sub fnGridViewCellSelect(ByVal dgvPreView As DataGridView, ByVal intColIndex As Integer, ByVal intRowIndex As Integer) 'DataGridView 지정 위치 Cell 선택
        ' All selected cells are cleared first, so after the call only the target cell is
        ' selected.
        For Each itemCell As DataGridViewCell In dgvPreView.SelectedCells
            itemCell.Selected = False
        Next
        Try
            ' The indexer takes the column before the row. An index out of range throws, the empty
            ' Catch swallows it, and the grid is left with no selection.
            dgvPreView(intColIndex, intRowIndex).Selected = True
            dgvPreView.CurrentCell = dgvPreView(intColIndex, intRowIndex)
            ' Focus lets the user start editing the chosen cell at once.
            Call dgvPreView.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Public Shared Sub fnGridViewCellSelect(ByVal dgvPreView As DataGridView, ByVal cellItem As DataGridViewCell) 'DataGridView 지정 위치 Cell 선택
        For Each itemCell As DataGridViewCell In dgvPreView.SelectedCells
            itemCell.Selected = False
        Next

        Try
            ' Only the cell's column and row indexes are used, and the cell is looked up again in
            ' dgvPreView.
            dgvPreView(cellItem.ColumnIndex, cellItem.RowIndex).Selected = True
            dgvPreView.CurrentCell = dgvPreView(cellItem.ColumnIndex, cellItem.RowIndex)
            Call dgvPreView.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Conditions are applied in ParamArray order. A condition whose column name is not in the grid
    ''' is skipped silently. cc(1) is the label shown in messages, and cc(2) is the fill value for
    ''' BitCheckAllow. Cells rewritten before a failure stay rewritten.
    ''' </summary>
    Public Shared Function fnGridViewValideCheck(ByVal dgvPreView As DataGridView, ByVal ParamArray codeCondition() As MyCode) As Boolean '컬럼 validation 체크
        Dim b As Boolean = True
        Dim strCheck As String
        For Each cc As MyCode In codeCondition
            If dgvPreView.Columns.Contains(cc.fnText) Then

                For Each outRow As DataGridViewRow In dgvPreView.Rows
                    ' The uncommitted new row at the bottom is skipped, so an empty entry row
                    ' never fails validation.
                    If Not outRow.IsNewRow Then

                        Select Case cc(0) '0 문자열 1 숫자 2 날짜 11 숫자(,제외) 21 날짜(초제외)
                            Case enCellDataType.String
                                ' DBNull.Value.ToString returns an empty string, so a DBNull cell
                                ' fails this check just as Nothing does.
                                If outRow.Cells(cc.fnText).Value Is Nothing OrElse outRow.Cells(cc.fnText).Value.ToString.Length = 0 Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & "입력하세요.", "확인") : fnGridViewCellSelect(dgvPreView, outRow.Cells(cc.fnText)) : b = False : Return b
                                End If
                            Case enCellDataType.Number
                                If outRow.Cells(cc.fnText).Value Is Nothing OrElse Not IsNumeric(outRow.Cells(cc.fnText).Value) Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & " 확인하세요. 숫자형으로 입력해야합니다.", "확인") : fnGridViewCellSelect(dgvPreView, outRow.Cells(cc.fnText)) : b = False : Return b
                                End If
                            ' This type never fails. It only rewrites the cell, turning Nothing
                            ' into "".
                            Case enCellDataType.NumberUdfmt
                                If outRow.Cells(cc.fnText).Value Is Nothing Then
                                    outRow.Cells(cc.fnText).Value = ""
                                Else
                                    outRow.Cells(cc.fnText).Value = fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True)
                                End If
                            Case enCellDataType.Date, enCellDataType.DateSecondCut
                                If outRow.Cells(cc.fnText).Value Is Nothing Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & " 확인하세요. 날짜형식으로 입력해야합니다.", "확인") : fnGridViewCellSelect(dgvPreView, outRow.Cells(cc.fnText)) : b = False : Return b
                                Else
                                    strCheck = outRow.Cells(cc.fnText).Value.ToString
                                    ' fnGetDate is tried only after the raw text fails IsDate. The
                                    ' separator replacements below then work on fnGetDate's
                                    ' result, not on the original text. For example, "yyyy.MM.dd"
                                    ' becomes "yyyy-MM-dd".
                                    If Not IsDate(strCheck) Then strCheck = fnGetDate(strCheck)
                                    If Not IsDate(strCheck) Then
                                        strCheck = strCheck.Replace(".", "-")
                                        strCheck = strCheck.Replace("년", "-")
                                        strCheck = strCheck.Replace("월", "-")
                                        strCheck = strCheck.Replace("일", " ")
                                    End If

                                    ' The string must parse as a date and must not be earlier than
                                    ' CDate("01-01-01") as parsed under the current culture.
                                    If Not (IsDate(strCheck) AndAlso CDate(strCheck) >= CDate("01-01-01")) Then
                                        If cc(0) = enCellDataType.DateSecondCut Then
                                            fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & " 확인하세요. 날짜형식으로 입력해야합니다." & vbCrLf & "날짜형식 : yyyy-MM-dd HH:mm:ss", "확인")
                                        Else
                                            fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & " 확인하세요. 날짜형식으로 입력해야합니다." & vbCrLf & "날짜형식 : yyyy-MM-dd HH:mm:ss", "확인")
                                        End If
                                        fnGridViewCellSelect(dgvPreView, outRow.Cells(cc.fnText)) : b = False : Return b
                                    Else
                                        Select Case cc(0)
                                            Case enCellDataType.DateSecondCut
                                                ' DateSecondCut cells are rewritten by fnFormatDate.
                                                ' Other date cells become text in 24-hour form, so 5
                                                ' PM is stored as "17" in the hour.
                                                outRow.Cells(cc.fnText).Value = fnFormatDate(CDate(strCheck))
                                            Case Else
                                                outRow.Cells(cc.fnText).Value = CDate(strCheck).ToString("yyyy-MM-dd HH:mm:ss")
                                        End Select
                                    End If
                                End If
                            Case enCellDataType.Phone, enCellDataType.PhoneUdfmt

                                ' The OrElse chain reaches Substring only after the length is
                                ' known to be at least 10. If fnGetNumber yields "01012345678" (11
                                ' digits, starting "01"), the cell passes and is rewritten to that
                                ' text.
                                If outRow.Cells(cc.fnText).Value Is Nothing OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Length < 10 OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Length > 15 OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Substring(0, 2) <> "01" Then
                                    ' PhoneUdfmt lets a blank cell through unchanged. Nothing
                                    ' stays Nothing and an empty value is not rewritten.
                                    If Not (cc(0) = enCellDataType.PhoneUdfmt And (outRow.Cells(cc.fnText).Value Is Nothing OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Length = 0)) Then
                                        fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & " 확인하세요. 휴대전화번호 형식으로 입력해야합니다.", "확인") : fnGridViewCellSelect(dgvPreView, outRow.Cells(cc.fnText)) : b = False : Return b
                                    End If
                                Else
                                    outRow.Cells(cc.fnText).Value = fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True)
                                End If

                            Case enCellDataType.TelNF, enCellDataType.TelUdfmt
                                ' The leading "0" is checked on the digits, so a cell such as
                                ' "(02)1234-5678" passes. The digit count must be 8 to 20.
                                If outRow.Cells(cc.fnText).Value Is Nothing OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Length < 8 OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Length > 20 OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Substring(0, 1) <> "0" Then
                                    ' As with phones, TelUdfmt accepts a blank cell without
                                    ' rewriting it, while TelNF rejects it.
                                    If Not (cc(0) = enCellDataType.TelUdfmt And (outRow.Cells(cc.fnText).Value Is Nothing OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Length = 0)) Then
                                        fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & " 확인하세요. 지역번호를 포함한 번호로 입력해야합니다.", "확인") : fnGridViewCellSelect(dgvPreView, outRow.Cells(cc.fnText)) : b = False : Return b
                                    End If
                                Else
                                    outRow.Cells(cc.fnText).Value = fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True)
                                End If
                            Case enCellDataType.ClearText

                                If outRow.Cells(cc.fnText).Value Is Nothing OrElse outRow.Cells(cc.fnText).Value Is DBNull.Value Then
                                    outRow.Cells(cc.fnText).Value = ""
                                Else
                                    ' A non-empty number that does not begin with "0" gets one
                                    ' prepended. If fnGetNumber yields "21234", the cell becomes
                                    ' "021234". An empty result is stored as "".
                                    If fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Length > 0 AndAlso fnGetNumber(CStr(outRow.Cells(cc.fnText).Value), True).ToString.Substring(0, 1) <> "0" Then
                                        outRow.Cells(cc.fnText).Value = "0" & fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True)
                                    Else
                                        outRow.Cells(cc.fnText).Value = fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True)
                                    End If
                                End If

                            Case enCellDataType.JumiNo
                                ' Only fnValidJumin decides validity here, and a valid cell is not
                                ' rewritten.
                                If outRow.Cells(cc.fnText).Value Is Nothing OrElse Not fnValidJumin(outRow.Cells(cc.fnText).Value.ToString) Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & " 확인하세요.", "확인") : fnGridViewCellSelect(dgvPreView, outRow.Cells(cc.fnText)) : b = False : Return b
                                End If
                            Case enCellDataType.BirthDay
                                ' The date check uses the first six digits of the text, so
                                ' separators do not affect it. A result of "00:00:00" counts as
                                ' invalid. The cell is not rewritten.
                                If outRow.Cells(cc.fnText).Value Is Nothing OrElse fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Length < 6 OrElse fnGetDate(fnGetNumber(outRow.Cells(cc.fnText).Value.ToString, True).Substring(0, 6)) = "00:00:00" Then
                                    fnMessageBox(MessageType.MsgEtcExclamation, cc(1) & " 확인하세요.", "확인") : fnGridViewCellSelect(dgvPreView, outRow.Cells(cc.fnText)) : b = False : Return b
                                End If
                            Case enCellDataType.BitCheck0
                                ' BitCheck0 fills only a missing value (Nothing or DBNull) with
                                ' "". A present value is left as is.
                                If Not (outRow.Cells(cc.fnText).Value IsNot Nothing AndAlso outRow.Cells(cc.fnText).Value IsNot DBNull.Value) Then
                                    outRow.Cells(cc.fnText).Value = ""
                                End If
                            Case enCellDataType.BitCheck0Num
                                If Not (outRow.Cells(cc.fnText).Value IsNot Nothing AndAlso outRow.Cells(cc.fnText).Value IsNot DBNull.Value) Then
                                    ' A missing value becomes the integer 0. Any present value is
                                    ' replaced by fnGetNumber's text, so the column can hold mixed
                                    ' types.
                                    outRow.Cells(cc.fnText).Value = 0
                                Else
                                    outRow.Cells(cc.fnText).Value = fnGetNumber(CStr(outRow.Cells(cc.fnText).Value), True)
                                End If
                            Case enCellDataType.BitCheckNow
                                If Not (outRow.Cells(cc.fnText).Value IsNot Nothing AndAlso outRow.Cells(cc.fnText).Value IsNot DBNull.Value) Then
                                    ' Now() gives the local time at the moment of validation, so
                                    ' rows checked in one pass may differ by milliseconds.
                                    outRow.Cells(cc.fnText).Value = Now()
                                End If
                            Case enCellDataType.BitCheckAllow
                                If Not (outRow.Cells(cc.fnText).Value IsNot Nothing AndAlso outRow.Cells(cc.fnText).Value IsNot DBNull.Value) Then
                                    ' cc(2) must be supplied for this type, because the value is
                                    ' indexed only when a cell is missing.
                                    outRow.Cells(cc.fnText).Value = cc(2)
                                End If
                        End Select

                    End If
                Next
            End If


        Next
        ' b is set to False only just before an early return, so reaching this line means every
        ' condition passed.
        Return b
    End Function

    ''' <summary>
    ''' Each overload passes enExcelOutput.All, False for the sixth argument and empty strings for
    ''' the last two. They differ only in FileName, strExcept and ZeroWidthExceptTF.
    ''' </summary>
    Public Shared Sub fnExcelOutput(ByVal TargetList As ListView, ByVal ZeroWidthExceptTF As Boolean)
        fnExcelOutput(TargetList, "", "", enExcelOutput.All, ZeroWidthExceptTF, False, "", "")
    End Sub
    Public Shared Sub fnExcelOutput(ByVal TargetList As ListView)
        fnExcelOutput(TargetList, "", "", enExcelOutput.All, False, False, "", "")
    End Sub
    Public Shared Sub fnExcelOutput(ByVal TargetList As ListView, ByVal FileName As String, ByVal ZeroWidthExceptTF As Boolean)
        fnExcelOutput(TargetList, "", FileName, enExcelOutput.All, ZeroWidthExceptTF, False, "", "")
    End Sub
    Public Shared Sub fnExcelOutput(ByVal TargetList As ListView, ByVal FileName As String)
        fnExcelOutput(TargetList, "", FileName, enExcelOutput.All, False, False, "", "")
    End Sub
    ''' <summary>
    ''' This is the only short overload that passes a non-empty strExcept through.
    ''' </summary>
    Public Shared Sub fnExcelOutput(ByVal TargetList As ListView, ByVal strExcept As String, ByVal FileName As String)
        fnExcelOutput(TargetList, strExcept, FileName, enExcelOutput.All, False, False, "", "")
    End Sub
#End Region

End Class
