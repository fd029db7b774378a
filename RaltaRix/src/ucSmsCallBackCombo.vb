''' <summary>
''' 발신번호 선택 컨트롤 자리 (frm0AllControl 에서 배치만 사용)
''' </summary>
Public Class ucSmsCallBackCombo
    Inherits UserControl
End Class
