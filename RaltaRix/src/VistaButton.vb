''' <summary>
''' A button with two selectable looks and a stored authorization kind. Assigning fnSetStype applies
''' the look at once. Nomal gives the system flat style, control color and 88x24 size. Flat gives a
''' borderless white flat button at 64x32. fnSetAuth only stores its enum value.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.Button)), _
System.ComponentModel.DefaultEvent("Click")> _
Public Class VistaButton
    Inherits System.Windows.Forms.Button

#Region "# 외부에서 인식되는 열거자 및 속성 "

    Public Enum emStyle
        Nomal = 1
        Flat
    End Enum
    Public Enum emAuth
        Etc = 1
        Run
        Insert
        Update
        Delete
        Excel
        Print
    End Enum

    Dim emStyleItem As emStyle = emStyle.Nomal
    Dim emAuthItem As emAuth = emAuth.Etc

    Property fnSetStype() As emStyle
        Get
            Return emStyleItem
        End Get
        Set(ByVal Value As emStyle)
            ' Style, color and size are overwritten on every assignment, so a size set earlier is
            ' lost. A value outside the enum changes nothing visual but is still stored.
            Select Case Value
                Case emStyle.Nomal
                    Me.FlatStyle = Windows.Forms.FlatStyle.System
                    Me.BackColor = System.Drawing.SystemColors.Control
                    Me.Size = New Size(88, 24)
                Case emStyle.Flat
                    Me.FlatStyle = Windows.Forms.FlatStyle.Flat
                    Me.FlatAppearance.BorderSize = 0
                    Me.BackColor = Color.White
                    Me.Size = New Size(64, 32)
            End Select
            emStyleItem = Value
        End Set
    End Property
    Property fnSetAuth() As emAuth
        Get
            Return emAuthItem
        End Get
        Set(ByVal Value As emAuth)
            emAuthItem = Value
        End Set
    End Property

#End Region

    Public Sub New()

        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.

    End Sub

End Class
