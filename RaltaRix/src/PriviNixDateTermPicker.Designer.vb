<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixDateTermPicker
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 Dispose를 재정의합니다.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriviNixDateTermPicker))
        Me.dtpEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker
        Me.btnViewTermTF = New PriviNixButtonMini
        Me.btnToday = New PriviNixButtonMini
        Me.btnNext = New PriviNixButtonMini
        Me.btnPrev = New PriviNixButtonMini
        Me.SuspendLayout()
        '
        'dtpEndDate
        '
        Me.dtpEndDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpEndDate.CustomFormat = "~yy년 MM월 dd일"
        Me.dtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEndDate.Location = New System.Drawing.Point(95, 0)
        Me.dtpEndDate.Name = "dtpEndDate"
        Me.dtpEndDate.Size = New System.Drawing.Size(118, 21)
        Me.dtpEndDate.TabIndex = 1
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpStartDate.CustomFormat = "yyyy-MM-dd"
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartDate.Location = New System.Drawing.Point(0, 0)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(96, 21)
        Me.dtpStartDate.TabIndex = 0
        '
        'btnViewTermTF
        '
        Me.btnViewTermTF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewTermTF.BackgroundImage = CType(resources.GetObject("btnViewTermTF.BackgroundImage"), System.Drawing.Image)
        Me.btnViewTermTF.ButtonEnabled = True
        Me.btnViewTermTF.ButtonType = PriviNixButtonMini.ButtonTypeInt.TypeViewTerm
        Me.btnViewTermTF.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeTerm
        Me.btnViewTermTF.Location = New System.Drawing.Point(212, 0)
        Me.btnViewTermTF.Name = "btnViewTermTF"
        Me.btnViewTermTF.Size = New System.Drawing.Size(40, 21)
        Me.btnViewTermTF.TabIndex = 5
        '
        'btnToday
        '
        Me.btnToday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnToday.BackgroundImage = CType(resources.GetObject("btnToday.BackgroundImage"), System.Drawing.Image)
        Me.btnToday.ButtonEnabled = True
        Me.btnToday.ButtonType = PriviNixButtonMini.ButtonTypeInt.TypeToday
        Me.btnToday.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeToday
        Me.btnToday.Location = New System.Drawing.Point(173, 0)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(40, 21)
        Me.btnToday.TabIndex = 4
        '
        'btnNext
        '
        Me.btnNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNext.BackgroundImage = CType(resources.GetObject("btnNext.BackgroundImage"), System.Drawing.Image)
        Me.btnNext.ButtonEnabled = True
        Me.btnNext.ButtonType = PriviNixButtonMini.ButtonTypeInt.TypeNext
        Me.btnNext.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypeNext
        Me.btnNext.Location = New System.Drawing.Point(134, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(40, 21)
        Me.btnNext.TabIndex = 3
        '
        'btnPrev
        '
        Me.btnPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrev.BackgroundImage = CType(resources.GetObject("btnPrev.BackgroundImage"), System.Drawing.Image)
        Me.btnPrev.ButtonEnabled = True
        Me.btnPrev.ButtonType = PriviNixButtonMini.ButtonTypeInt.TypePrev
        Me.btnPrev.ButtonType2 = PriviNixButtonMini.ButonTypeText.TypePrev
        Me.btnPrev.Location = New System.Drawing.Point(95, 0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(40, 21)
        Me.btnPrev.TabIndex = 2
        '
        'PriviNixDateTermPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.dtpEndDate)
        Me.Controls.Add(Me.btnViewTermTF)
        Me.Controls.Add(Me.btnToday)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.dtpStartDate)
        Me.Name = "PriviNixDateTermPicker"
        Me.Size = New System.Drawing.Size(252, 21)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnViewTermTF As RaltaRix.PriviNixButtonMini
    Friend WithEvents btnToday As RaltaRix.PriviNixButtonMini
    Friend WithEvents btnNext As RaltaRix.PriviNixButtonMini
    Friend WithEvents btnPrev As RaltaRix.PriviNixButtonMini

End Class
