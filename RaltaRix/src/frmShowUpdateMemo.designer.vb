<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowUpdateMemo
    Inherits RaltaRix.frm0ParentsShowDialog

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowUpdateMemo))
        Me.txtMemo = New RaltaRix.VistaBox()
        Me.btnMore = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Text = "닫기"
        '
        'txtMemo
        '
        Me.txtMemo.AcceptsReturn = True
        Me.txtMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtMemo.BackColor = System.Drawing.Color.White
        Me.txtMemo.fnInputAutoComma = False
        Me.txtMemo.fnInputDecimalPoint = False
        Me.txtMemo.fnInputMinus = False
        Me.txtMemo.fnInputNumber = False
        Me.txtMemo.fnInputPlus = False
        Me.txtMemo.fnInputRequire = False
        Me.txtMemo.fnSetBackColorChange = True
        Me.txtMemo.fnSetEnterToTabTF = False
        Me.txtMemo.fnTextDefault = ""
        Me.txtMemo.ForeColor = System.Drawing.Color.Black
        Me.txtMemo.Location = New System.Drawing.Point(16, 16)
        Me.txtMemo.MaxLength = 1000
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.ReadOnly = True
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(552, 472)
        Me.txtMemo.TabIndex = 11
        '
        'btnMore
        '
        Me.btnMore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMore.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMore.Image = CType(resources.GetObject("btnMore.Image"), System.Drawing.Image)
        Me.btnMore.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMore.Location = New System.Drawing.Point(8, 504)
        Me.btnMore.Name = "btnMore"
        Me.btnMore.Size = New System.Drawing.Size(88, 24)
        Me.btnMore.TabIndex = 159
        Me.btnMore.Text = "  더보기"
        Me.btnMore.UseVisualStyleBackColor = True
        '
        'frmShowUpdateMemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(582, 534)
        Me.Controls.Add(Me.btnMore)
        Me.Controls.Add(Me.txtMemo)
        Me.Name = "frmShowUpdateMemo"
        Me.Text = "업데이트 확인"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.txtMemo, 0)
        Me.Controls.SetChildIndex(Me.btnMore, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMemo As RaltaRix.VistaBox
    Friend WithEvents btnMore As System.Windows.Forms.Button
End Class
