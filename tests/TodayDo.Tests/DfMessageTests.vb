''' <summary>
''' Checks the message boxes behind DF.MessageType values and TodayDo's own message box caption. The
''' first test shows every type once, each time with the extra text "추가" and "확인" as the other
''' argument and DialogResult.Yes as the answer. For each type it checks that the single shown text
''' starts with that type's fixed sentence and ends with the extra text, and it records which calls
''' return True. The second test runs TodayDo.FUNC_REPORT.fnMessageBox modally and reads the caption
''' of the form that appears.
''' </summary>
Public Class DfMessageTests
    <Fact>
    Public Sub EachMessageTypeShowsItsMessage()
        ' Fourteen entries. The three Etc types expect only "추가", so for them the StartsWith and
        ' EndsWith checks below test the same text.
        Dim expected As New Dictionary(Of DF.MessageType, String) From {
            {DF.MessageType.MsgQuestionDelete, "정말 삭제 하겠습니까?"},
            {DF.MessageType.MsgQuestionModify, "수정 하겠습니까?"},
            {DF.MessageType.MsgQuestionInsert, "저장 하겠습니까?"},
            {DF.MessageType.MsgCompliteDelete, "삭제를 완료 하였습니다."},
            {DF.MessageType.MsgCompliteModify, "수정을 완료 하였습니다."},
            {DF.MessageType.MsgCompliteInsert, "입력을 완료 하였습니다."},
            {DF.MessageType.MsgFailDelete, "삭제를 실패 하였습니다."},
            {DF.MessageType.MsgFailModify, "수정을 실패 하였습니다."},
            {DF.MessageType.MsgFailInsert, "입력을 실패 하였습니다."},
            {DF.MessageType.MsgClose, "종료 하시겠습니까?"},
            {DF.MessageType.MsgEtcInformation, "추가"},
            {DF.MessageType.MsgEtcExclamation, "추가"},
            {DF.MessageType.MsgEtcQuestion, "추가"},
            {DF.MessageType.MsgZDemoError, "데모체험에서는 사용할 수 없는 기능입니다."}}
        Dim yes As New List(Of DF.MessageType)
        For Each kv In expected
            Dim blnResult As Boolean
            ' blnResult is written inside the lambda, so it holds this call's return value only
            ' after fnAnswerAll has returned.
            Dim shown = fnAnswerAll(Sub() blnResult = DF.fnMessageBox(kv.Key, "추가", "확인"), DialogResult.Yes)
            Assert.Single(shown)
            ' The shown text is the type's sentence followed by the extra text passed in, so both
            ' ends are checked rather than equality.
            Assert.StartsWith(kv.Value, shown(0))
            Assert.EndsWith("추가", shown(0))
            If blnResult Then yes.Add(kv.Key)
        Next
        ' 질문은 예를 누르면 True, 완료/실패 안내는 True, 기타 안내는 False
        Assert.DoesNotContain(DF.MessageType.MsgEtcInformation, yes)
        Assert.DoesNotContain(DF.MessageType.MsgEtcExclamation, yes)
        ' Of the 14 types, only the two Etc types above are left out of yes. That makes 12, so
        ' MsgEtcQuestion and MsgZDemoError must also return True when answered Yes.
        Assert.Equal(12, yes.Count)
    End Sub

    <Fact>
    Public Sub TodayDoMessageBoxUsesItsCaption()
        Dim captions As New List(Of String)
        ' The callback records each modal form's Text and answers OK so the box closes and the
        ' call returns.
        fnRunModal(Sub() TodayDo.FUNC_REPORT.fnMessageBox(DF.MessageType.MsgEtcInformation, "안내"),
                   Function(f)
                       captions.Add(f.Text)
                       Return DialogResult.OK
                   End Function)
        ' captions(0) is the first modal form that appeared, which is the box opened by this call.
        Assert.Equal("오늘 뭐했나", captions(0))
    End Sub
End Class
