Public Class frm0ParentsShowDialog
    ''' <summary>
    ''' Same settings file as the child window, but nothing in this class reads or writes it.
    ''' </summary>
    Dim dsFormSize As New DataSet("FormConfig")
    Dim XmlFileName As String = Application.StartupPath & "\XML\FormSize.xml"

    '조회해온 디비값을 담고있는 데이터테이블을 미리 선언해놓음(버튼 핸들링 용도)
    Friend dtDataTable As New DataTable

    '자식폼의 로드 완료를 체크합니다.(접근가능한 시점이되면 true로 설정해준다.)
    Friend blnFormLoadComplete As Boolean = False

    '항목 인덱스(순번)
    Friend intIdx As Integer

    '저장모드를 변수화 한다.(인서트, 업데이트 등)
    Friend blnInsert As Boolean = True
End Class
