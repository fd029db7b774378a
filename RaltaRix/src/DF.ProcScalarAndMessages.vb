' Shared helpers on the partial DF class for a Windows Forms client: stored-procedure calls over
' SqlClient that return a scalar or the first row, MDI-child and owned-form management, fixed-text
' confirmation and notice dialogs, a reusable shared message window, and reading a file into a
' byte array. The scalar helpers open their own connection per call and attach the caller's
' SqlParameter objects. They can repeat the procedure once per MyCode item, writing each result
' back into that item's fnText. The row helpers delegate to fnGetExecProcSELECT and keep only the
' first row. The form helpers look up open forms by type, and by name for MDI children, so one
' instance is reused. They report failures through fnErrorReportNcontrol instead of throwing.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class DF

#Region " ## msgbox 대 - RaltaRix. Msgbox.vb "
#End Region


#Region "Execute Procedure Scalar Function"
    ''' <summary>
    ''' Runs strProc once for every MyCode in aryDatarRow and returns the last scalar, or 0 when the
    ''' list is empty. The same SqlParameter objects are reused for each item, with their values
    ''' taken by position from MC.Item(0), MC.Item(1) and so on, so each item's values must line up
    ''' with pa. aryDatarRow must not be Nothing: For Each over it throws inside the Try and comes
    ''' back as the Error2 exception.
    ''' </summary>
    Public Shared Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal aryDatarRow As ArrayList, ByVal ParamArray pa() As SqlParameter)
        Dim strException As String = ""

        ''-------- Debug Check_S --------------------------------------'
        If blnDedugTF Then
            ' With debugging on, the parameter list is only built here, not shown. It stays in
            ' strException, and the Catch below appends to this same string if execution fails.
            ' Example: @id Int 5 and @name VarChar 'abc' give "@id=5, @name='abc', ", and the two
            ' TrimEnd calls strip the trailing space and then the comma.
            Try
                For Each p As SqlParameter In pa
                    Select Case p.SqlDbType
                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            ' A parameter whose Value is Nothing makes ToString throw. The empty
                            ' Catch then swallows it, and strException keeps only the parameters
                            ' formatted before it.
                            strException = strException & p.ParameterName & "='" & p.Value.ToString & "', "
                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strException = strException & p.ParameterName & "=" & p.Value.ToString & ", "
                        Case SqlDbType.Bit
                            ' Bit values are written as 0 or 1 rather than False or True.
                            If p.Value = False Then
                                strException = strException & p.ParameterName & "=0, "
                            Else
                                strException = strException & p.ParameterName & "=1, "
                            End If
                        Case Else
                            strException = strException & p.ParameterName & "='" & p.Value.ToString & "', "
                    End Select
                Next

                strException = strException.TrimEnd(" ").TrimEnd(",")

            Catch ex As Exception

            End Try
        End If
        ''-------- Debug Check_E --------------------------------------'

        Dim Temp As Object = 0
        ' Each call opens its own connection, and the Finally closes it whether or not execution
        ' succeeded; Close is also harmless if Open never ran.
        Dim objConn2 As New SqlConnection(ConnectionString)
        Dim obj2 As SqlCommand = objConn2.CreateCommand

        Try
            obj2.CommandType = CommandType.StoredProcedure
            obj2.CommandText = strProc
            ' AddRange attaches the caller's pa objects themselves, so the values assigned in the
            ' loop below are the ones sent. Those objects still hold the last item's values after
            ' return.
            obj2.Parameters.AddRange(pa)
            objConn2.Open()

            Dim i As Int32 = 0
            ' Allows 600 seconds per ExecuteScalar, since one call may run the procedure many
            ' times; the other overload keeps the SqlCommand default of 30 seconds.
            obj2.CommandTimeout = 600

            For Each MC As MyCode In aryDatarRow
                i = 0
                For Each param As SqlParameter In pa
                    param.Value = MC.Item(i)
                    i = i + 1
                Next
                ' ExecuteScalar yields the first column of the first row. Nothing (no rows)
                ' becomes "" through the test below, and a database NULL (DBNull) also becomes ""
                ' through ToString.
                Temp = obj2.ExecuteScalar
                If Temp Is Nothing Then
                    MC.fnText = ""
                Else
                    MC.fnText = Temp.ToString
                End If
            Next
        Catch ex As Exception
            ''-------- Debug Check_S --------------------------------------'
            Try
                ' The failure path builds the parameter list whether or not debugging is on,
                ' showing the values of the item that was running when the error occurred. Money
                ' is listed as numeric here but falls to the quoted Case Else in the debug block
                ' above. The thrown message carries the last result, procedure name, parameter
                ' list and original message, with the original as InnerException.
                For Each p As SqlParameter In pa
                    Select Case p.SqlDbType
                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strException = strException & p.ParameterName & "='" & p.Value.ToString & "', "
                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Money, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strException = strException & p.ParameterName & "=" & p.Value.ToString & ", "
                        Case SqlDbType.Bit
                            If p.Value = False Then
                                strException = strException & p.ParameterName & "=0, "
                            Else
                                strException = strException & p.ParameterName & "=1, "
                            End If
                        Case Else
                            strException = strException & p.ParameterName & "='" & p.Value.ToString & "', "
                    End Select
                Next

                strException = strException.TrimEnd(" ").TrimEnd(",")

            Catch ex2 As Exception

            End Try
            ''-------- Debug Check_E --------------------------------------'
            Throw New Exception("fnGetExecProcScalar Error2-Result:" & Convert.ToString(Temp) & vbCrLf & strProc & " " & strException & vbCrLf & ex.Message, ex)

        Finally
            objConn2.Close()
        End Try
        ' Returns the last item's raw scalar, which may be Nothing or DBNull, not the fnText
        ' string.
        Return Temp
    End Function

    ''' <summary>
    ''' Same contract with parameters in an ArrayList, plus a single-run mode: with aryDatarRow
    ''' omitted, the procedure runs once with the values already set on the parameters and that
    ''' scalar is returned. Elements of aryParameter must be SqlParameter objects, because the loops
    ''' cast each one.
    ''' </summary>
    Public Shared Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal aryParameter As System.Collections.ArrayList, Optional ByVal aryDatarRow As ArrayList = Nothing)

        Dim strException As String = ""

        '-------- Debug Check_S --------------------------------------'
        If blnDedugTF Then
            ' Unlike the ParamArray overload, debugging here shows the formatted list in a MsgBox
            ' before the procedure runs, and the call waits until the user closes it.
            Try
                For Each param As SqlParameter In aryParameter
                    Select Case param.SqlDbType
                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strException = strException & param.ParameterName & "='" & param.Value.ToString & "', "
                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strException = strException & param.ParameterName & "=" & param.Value.ToString & ", "
                        Case SqlDbType.Bit
                            If param.Value = False Then
                                strException = strException & param.ParameterName & "=0, "
                            Else
                                strException = strException & param.ParameterName & "=1, "
                            End If
                        Case Else
                            strException = strException & param.ParameterName & "='" & param.Value.ToString & "', "
                    End Select
                Next

                strException = strException.TrimEnd(" ").TrimEnd(",")

                MsgBox(strException)

            Catch ex As Exception

            End Try
        End If
        '-------- Debug Check_E --------------------------------------'

        Dim Temp As Object = 0
        Dim objConn2 As New SqlConnection(ConnectionString)
        Dim obj2 As SqlCommand = objConn2.CreateCommand

        Try
            obj2.CommandType = CommandType.StoredProcedure
            obj2.CommandText = strProc

            obj2.Parameters.Clear()

            ' Parameters are added in list order, which is the order that MyCode.Item(0), Item(1)
            ' and so on must follow.
            For Each param As SqlParameter In aryParameter
                obj2.Parameters.Add(param)
            Next

            objConn2.Open()

            If aryDatarRow Is Nothing Then
                ' Single run: Temp is whatever ExecuteScalar gives, including Nothing for no rows,
                ' and no fnText is written.
                Temp = obj2.ExecuteScalar
            Else
                Dim i As Int32 = 0
                Dim MyCode As MyCode

                ' A failure inside the item loop is wrapped as Error1 with the procedure name and
                ' last result. The outer Catch then catches it again and wraps it as Error2, so
                ' the original exception sits two levels down in InnerException.
                Try
                    For Each MyCode In aryDatarRow
                        i = 0
                        For Each param As SqlParameter In aryParameter
                            param.Value = MyCode.Item(i)
                            i = i + 1
                        Next

                        Temp = obj2.ExecuteScalar
                        If Temp Is Nothing Then
                            MyCode.fnText = ""
                        Else
                            MyCode.fnText = Temp.ToString
                        End If
                    Next
                Catch ex As Exception
                    Throw New Exception("fnGetExecProcScalar Error1:" & strProc & "/" & Temp, ex)
                Finally

                End Try
            End If
        Catch ex As Exception
            ''-------- Debug Check_S --------------------------------------'
            Try
                ' Appends the parameter list to strException, so with debugging on it follows the
                ' list already shown. A Nothing Value stops the listing at that parameter.
                For Each param As SqlParameter In aryParameter
                    Select Case param.SqlDbType
                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strException = strException & param.ParameterName & "='" & param.Value.ToString & "', "
                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Money, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strException = strException & param.ParameterName & "=" & param.Value.ToString & ", "
                        Case SqlDbType.Bit
                            If param.Value = False Then
                                strException = strException & param.ParameterName & "=0, "
                            Else
                                strException = strException & param.ParameterName & "=1, "
                            End If
                        Case Else
                            strException = strException & param.ParameterName & "='" & param.Value.ToString & "', "
                    End Select
                Next

                strException = strException.TrimEnd(" ").TrimEnd(",")

            Catch ex2 As Exception

            End Try
            '-------- Debug Check_E --------------------------------------'
            Throw New Exception("fnGetExecProcScalar Error2-Result:" & Convert.ToString(Temp) & vbCrLf & strProc & " " & strException, ex)
        Finally
            objConn2.Close()
        End Try
        Return Temp
    End Function

#End Region

#Region "User ADO Procedure DataRow Function, 2006.1.20"
    ''' <summary>
    ''' Returns the first row of the table that fnGetExecProcSELECT produces for strProc, or Nothing
    ''' when it has no rows, so callers must test for Nothing before reading columns. Query errors
    ''' are rethrown with the procedure name appended, keeping the original as InnerException.
    ''' </summary>
    Public Shared Function fnGetExecProcDataRow(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataRow
        Dim dt As DataTable

        Try
            dt = fnGetExecProcSELECT(blnDedugTF, ConnectionString, strMeText, strProc, pa)
        Catch ex As Exception
            Throw New Exception("fnGetExecProcDataRow Error:" & ex.Message & vbCrLf & strProc, ex)
        Finally

        End Try

        If dt.Rows.Count > 0 Then
            Return dt.Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Copies the list into a SqlParameter array and forwards it to fnGetExecProcSELECT. An empty
    ''' list gives Dim pa(-1), a zero-length array, so the procedure runs with no parameters. A
    ''' Nothing list throws before the Try and is not wrapped.
    ''' </summary>
    Public Shared Function fnGetExecProcDataRow(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal aryParameter As ArrayList) As DataRow
        Dim dt As DataTable
        Dim pa(aryParameter.Count - 1) As SqlParameter

        Try
            For i As Integer = 0 To aryParameter.Count - 1
                ' Each element is cast to SqlParameter on assignment, so a non-parameter element
                ' throws here and is wrapped like a query error.
                pa(i) = aryParameter(i)
            Next

            dt = fnGetExecProcSELECT(blnDedugTF, ConnectionString, strMeText, strProc, pa)
        Catch ex As Exception
            Throw New Exception("fnGetExecProcDataRow Error:" & ex.Message & vbCrLf & strProc, ex)
        Finally

        End Try

        If dt.Rows.Count > 0 Then
            Return dt.Rows(0)
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region "Form Handle"
    ''' <summary>
    ''' Keeps one MDI child per form type and name. When an open child of the same type has the same
    ''' Name, blnChageTF False hands that child back through ByRef paramForm and brings it forward;
    ''' blnChageTF True closes it and shows the new paramForm in its place. Otherwise paramForm is
    ''' named, parented to mdiForm and shown. Example: opening the same form type twice with no name
    ''' activates the first instance on the second call.
    ''' </summary>
    Public Shared Sub fnAddUniqueForm(ByVal mdiForm As Form, ByRef paramForm As Form, Optional ByVal strFormName As String = "", Optional ByVal blnChageTF As Boolean = False)
        Dim blnIsFound As Boolean = False
        Dim fmChildForm As Form

        Try


            If strFormName = "" Then
                ' Defaults the name to the type name after the last dot, e.g. "RaltaRix.frmOrder"
                ' gives "frmOrder".
                strFormName = paramForm.GetType.ToString.Split(".")(paramForm.GetType.ToString.Split(".").Length - 1)
            End If

            For Each fmChildForm In mdiForm.MdiChildren
                ' Forms of another type are skipped even when their Name matches, so different
                ' form types can use the same name.
                If Not fmChildForm.GetType Is paramForm.GetType Then
                    Continue For
                End If

                If fmChildForm.Name = strFormName Then
                    If Not blnChageTF Then
                        ' This replaces the caller's reference, and the newly created form passed
                        ' in is not shown by this call.
                        paramForm = fmChildForm

                        blnIsFound = True
                        Exit For
                    Else
                        ' blnIsFound stays False here, so the code below shows the new instance
                        ' once the old one is closed.
                        fmChildForm.Close()
                        Exit For
                    End If
                End If
            Next

            If Not blnIsFound Then
                paramForm.Name = strFormName
                paramForm.MdiParent = mdiForm
                paramForm.Show()
            Else
                ' An existing child may have been hidden, so it is shown again before Activate
                ' brings it to the front.
                If Not paramForm.Visible Then
                    paramForm.Show()
                End If
                paramForm.Activate()
            End If
        Catch ex As Exception
            fnErrorReportNcontrol(True, "", "", "ConnectionString", "AddUniqueForm", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the first MDI child of the same type as TargetForm. That is TargetForm itself only if
    ''' no other instance of that type comes earlier in MdiChildren. A minimized owner is then set
    ''' to Maximized rather than Normal.
    ''' </summary>
    Public Shared Sub fnFormCloseMyself(ByVal TargetForm As Form, ByVal OwnerForm As Form)
        Dim fmChildForm As Form

        Try
            For Each fmChildForm In OwnerForm.MdiChildren
                If fmChildForm.GetType Is TargetForm.GetType Then
                    fmChildForm.Close()
                    Exit For
                End If
            Next

            If OwnerForm.WindowState = FormWindowState.Minimized Then
                OwnerForm.WindowState = FormWindowState.Maximized
            End If
        Catch ex As Exception
            fnErrorReportNcontrol(True, "", "", "ConnectionString", "fnFormCloseMyself", ex, "")
        End Try
    End Sub

    Public Shared Sub fnFormCloseAll(ByVal OwnerForm As Form)
        Dim fmChildForm As Form

        Try
            ' MdiChildren returns an array, so closing children while looping does not disturb the
            ' enumeration. An exception from one Close stops the loop and leaves later children
            ' open.
            For Each fmChildForm In OwnerForm.MdiChildren
                fmChildForm.Close()
            Next
        Catch ex As Exception
            fnErrorReportNcontrol(True, "", "", "ConnectionString", "fnFormCloseAll", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Non-MDI version: looks among the forms owned by mdiForm for one of paramForm's type,
    ''' matching on type only, then shows and activates it. paramForm is then unused, since it is
    ''' passed ByVal. Otherwise paramForm becomes an owned form of mdiForm and is shown modeless.
    ''' </summary>
    Public Shared Sub fnAddUniqueFormOut(ByVal mdiForm As Form, ByVal paramForm As Form)
        Dim blnIsFound As Boolean = False
        Dim fmChildForm As Form

        Try
            For Each fmChildForm In mdiForm.OwnedForms
                If fmChildForm.GetType Is paramForm.GetType Then
                    blnIsFound = True
                    fmChildForm.Show()
                    fmChildForm.Activate()
                    Exit For
                End If
            Next

            If Not blnIsFound Then
                paramForm.Owner = mdiForm
                paramForm.Show()
            End If
        Catch ex As Exception
            fnErrorReportNcontrol("fnAddUniqueFormOut", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Owned-form counterpart of fnFormCloseMyself: closes the first owned form of TargetForm's
    ''' type and maximizes a minimized owner.
    ''' </summary>
    Public Shared Sub fnFormCloseMyselfOut(ByVal TargetForm As Form, ByVal OwnerForm As Form)
        Dim fmChildForm As Form

        Try
            For Each fmChildForm In OwnerForm.OwnedForms
                If fmChildForm.GetType Is TargetForm.GetType Then
                    fmChildForm.Close()
                    Exit For
                End If
            Next

            If OwnerForm.WindowState = FormWindowState.Minimized Then
                OwnerForm.WindowState = FormWindowState.Maximized
            End If
        Catch ex As Exception
            fnErrorReportNcontrol("fnFormCloseMyselfOut", ex)
        End Try
    End Sub
#End Region

#Region "Msgbox"
    ''' <summary>
    ''' Returns True when Yes is chosen on a question, True after the completed or failed notices,
    ''' and False for MsgEtcInformation and MsgEtcExclamation. strAddMessage must not be Nothing because its Length
    ''' is read; an empty string adds nothing, otherwise it follows a blank line.
    ''' </summary>
    Public Shared Function fnMessageBox(ByVal MsgType As MessageType, ByVal strAddMessage As String, ByVal strHeader As String) As Boolean
        Dim Flag As Boolean

        Flag = False

        Select Case MsgType
            Case MessageType.MsgCompliteDelete
                MsgBox("삭제를 완료 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Information, strHeader)

                Flag = True
            Case MessageType.MsgCompliteInsert
                MsgBox("입력을 완료 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Information, strHeader)

                Flag = True
            Case MessageType.MsgCompliteModify
                MsgBox("수정을 완료 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Information, strHeader)

                Flag = True
            Case MessageType.MsgQuestionDelete
                ' The = after MsgBox(...) is a comparison, so Flag is True only when the user
                ' presses Yes; No gives False.
                Flag = MsgBox("정말 삭제 하겠습니까?" & vbCrLf & "삭제된 정보는 복구가 불가능하니 신중히 선택하시기 바랍니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes
            Case MessageType.MsgQuestionModify
                Flag = MsgBox("수정 하겠습니까?" & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes
            Case MessageType.MsgQuestionInsert
                Flag = MsgBox("저장 하겠습니까?" & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes
            Case MessageType.MsgFailDelete
                MsgBox("삭제를 실패 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Information, strHeader)

                Flag = True
            Case MessageType.MsgFailInsert
                MsgBox("입력을 실패 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Information, strHeader)

                Flag = True
            Case MessageType.MsgFailModify
                MsgBox("수정을 실패 하였습니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Information, strHeader)

                Flag = True
            Case MessageType.MsgClose
                Flag = MsgBox("종료 하시겠습니까?" & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes
            Case MessageType.MsgEtcInformation
                ' The three Etc types show strAddMessage alone as the whole text, with no fixed
                ' message before it.
                MsgBox(strAddMessage, _
                MsgBoxStyle.Information, strHeader)
            Case MessageType.MsgEtcExclamation
                MsgBox(strAddMessage, _
                MsgBoxStyle.Exclamation, strHeader)
            Case MessageType.MsgEtcQuestion
                Flag = MsgBox(strAddMessage, _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, strHeader) = MsgBoxResult.Yes
            Case MessageType.MsgZDemoError
                ' An Information box has only an OK button, so this result is never Yes and
                ' MsgZDemoError always returns False.
                Flag = MsgBox("데모체험에서는 사용할 수 없는 기능입니다." & IIf(strAddMessage.Length > 0, vbCrLf & vbCrLf & strAddMessage, ""), _
                              MsgBoxStyle.Information, strHeader) = MsgBoxResult.Yes
        End Select

        ' A MsgType not listed in the Select leaves Flag False and shows nothing.
        Return Flag
    End Function
#End Region

#Region "Message Form"

    Public Shared Sub fnShowMsg(ByVal MessageType As MessageList)
        ' Predefined messages default AutoClose to 1.
        fnShowMsg(MessageType, 1)
    End Sub

    ''' <summary>
    ''' Sets AutoClose and MessageType on the shared MessageBox object, repaints it with Update and
    ''' then shows it. This code creates no new window, so every call reuses that one object.
    ''' </summary>
    Public Shared Sub fnShowMsg(ByVal MessageType As MessageList, ByVal AutoClose As Integer)
        MessageBox.AutoClose = AutoClose
        MessageBox.MessageType = MessageType
        MessageBox.Update()
        MessageBox.Show()
    End Sub

    Public Shared Sub fnShowMsg(ByVal Message As String)
        ' Free-text messages default AutoClose to 2.
        fnShowMsg(Message, 2)
    End Sub

    Public Shared Sub fnShowMsg(ByVal Message As String, ByVal AutoClose As Integer)
        MessageBox.AutoClose = AutoClose
        ' Free text uses MessageType MsgElse and places the text in txtMessage before the window
        ' is shown.
        MessageBox.MessageType = frmMessageBox.MessageList.MsgElse
        MessageBox.txtMessage.Text = Message
        MessageBox.Update()
        MessageBox.Show()
    End Sub

    Public Shared Sub fnShowMsgHiddenMsg()
        ' Hides rather than closes, so the shared object stays available for the next fnShowMsg.
        MessageBox.Hide()
    End Sub
#End Region

#Region "File to Binary Stream"
    ''' <summary>
    ''' Reads the whole file into a byte array for storing as a database image value. strFilePath
    ''' must name an existing file: FileMode.Open throws otherwise, and that exception is not
    ''' wrapped.
    ''' </summary>
    Public Shared Function fnConvertFileToDBImage(ByVal strFilePath As String) As Byte()
        Dim stmtIn As System.IO.FileStream

        ' An upper bound of 2048 gives a 2049-byte buffer, which is the most each Read can return.
        Dim bytData(2048) As Byte
        Dim bytImage As Byte() = Nothing

        Dim lngBytesReceived As Int32

        Dim memStream As New System.IO.MemoryStream

        ' The file is opened for reading only and shared with other readers and writers; this
        ' call sits before the Try, so if it fails no stream exists for Finally to close.
        stmtIn = System.IO.File.Open(strFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)

        lngBytesReceived = 0

        Try

            ' Read returns 0 only at end of file, which ends the loop after a harmless zero-length
            ' Write. Example: a 5000-byte file reads 2049, 2049, 902 and then 0 bytes. An empty
            ' file reads 0 at once and yields a zero-length array, not Nothing.
            Do
                'Read chunk of Bytes received

                lngBytesReceived = stmtIn.Read(bytData, 0, bytData.Length)

                'Add chunk to the memory stream

                memStream.Write(bytData, 0, lngBytesReceived)

            Loop While Not lngBytesReceived = 0

            'Populate the Byte array from the memory stream

            bytImage = memStream.ToArray

        Catch ex As Exception

            ' Rethrows with the same message and keeps the original as InnerException.
            Throw New Exception(ex.Message, ex)

        Finally

            'Clean up

            stmtIn.Close()

            memStream.Close()

            memStream.Dispose()

            stmtIn.Dispose()

        End Try

        ' bytImage is Nothing only after an exception, and then this line is not reached.
        Return bytImage

    End Function
#End Region

End Class
