<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVistaListSearch
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVistaListSearch))
        Me.txtKeyword = New RaltaRix.VistaBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbl = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPre = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.rdoDiv = New System.Windows.Forms.Panel
        Me.rdoDiv_2 = New System.Windows.Forms.RadioButton
        Me.rdoDiv_1 = New System.Windows.Forms.RadioButton
        Me.Panel1.SuspendLayout()
        Me.rdoDiv.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtKeyword
        '
        Me.txtKeyword.fnInputAutoComma = False
        Me.txtKeyword.fnInputDecimalPoint = False
        Me.txtKeyword.fnInputMinus = False
        Me.txtKeyword.fnInputNumber = False
        Me.txtKeyword.fnInputPlus = False
        Me.txtKeyword.fnInputRequire = False
        Me.txtKeyword.fnSetBackColorChange = True
        Me.txtKeyword.fnSetEnterToTabTF = False
        Me.txtKeyword.fnTextDefault = ""
        Me.txtKeyword.Location = New System.Drawing.Point(96, 16)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(232, 21)
        Me.txtKeyword.TabIndex = 1
        Me.txtKeyword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdoDiv)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbl)
        Me.Panel1.Controls.Add(Me.txtKeyword)
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 112)
        Me.Panel1.TabIndex = 0
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.Location = New System.Drawing.Point(32, 16)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(64, 21)
        Me.lbl.TabIndex = 0
        Me.lbl.Text = "검색어:"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(280, 128)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "닫기"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPre
        '
        Me.btnPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPre.Location = New System.Drawing.Point(88, 128)
        Me.btnPre.Name = "btnPre"
        Me.btnPre.Size = New System.Drawing.Size(88, 24)
        Me.btnPre.TabIndex = 2
        Me.btnPre.Text = "이전"
        Me.btnPre.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNext.Location = New System.Drawing.Point(184, 128)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(88, 24)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "  다음찾기"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(32, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "검색후:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdoDiv
        '
        Me.rdoDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv.Controls.Add(Me.rdoDiv_2)
        Me.rdoDiv.Controls.Add(Me.rdoDiv_1)
        Me.rdoDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoDiv.Location = New System.Drawing.Point(96, 48)
        Me.rdoDiv.Name = "rdoDiv"
        Me.rdoDiv.Size = New System.Drawing.Size(240, 48)
        Me.rdoDiv.TabIndex = 72
        '
        'rdoDiv_2
        '
        Me.rdoDiv_2.AutoSize = True
        Me.rdoDiv_2.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv_2.Location = New System.Drawing.Point(0, 24)
        Me.rdoDiv_2.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoDiv_2.Name = "rdoDiv_2"
        Me.rdoDiv_2.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoDiv_2.Size = New System.Drawing.Size(151, 16)
        Me.rdoDiv_2.TabIndex = 1
        Me.rdoDiv_2.Text = "찾은 위치로 커서 이동"
        Me.rdoDiv_2.UseVisualStyleBackColor = False
        '
        'rdoDiv_1
        '
        Me.rdoDiv_1.AutoSize = True
        Me.rdoDiv_1.BackColor = System.Drawing.Color.Transparent
        Me.rdoDiv_1.Checked = True
        Me.rdoDiv_1.Location = New System.Drawing.Point(0, 0)
        Me.rdoDiv_1.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoDiv_1.Name = "rdoDiv_1"
        Me.rdoDiv_1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoDiv_1.Size = New System.Drawing.Size(131, 16)
        Me.rdoDiv_1.TabIndex = 0
        Me.rdoDiv_1.TabStop = True
        Me.rdoDiv_1.Text = "찾은내용만 남기기"
        Me.rdoDiv_1.UseVisualStyleBackColor = False
        '
        'frmVistaListSearch
        '
        Me.AcceptButton = Me.btnNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(376, 160)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPre)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVistaListSearch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "찾기"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.rdoDiv.ResumeLayout(False)
        Me.rdoDiv.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtKeyword As RaltaRix.VistaBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPre As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoDiv_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDiv_1 As System.Windows.Forms.RadioButton
End Class
