<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJobRequestInfo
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
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtFeedBack = New RaltaRix.VistaBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDetailText = New RaltaRix.VistaBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.VistaPanel1 = New System.Windows.Forms.Panel
        Me.lblDivText = New System.Windows.Forms.Label
        Me.lvList = New RaltaRix.VistaList
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMeText = New RaltaRix.VistaBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtJobTitle = New RaltaRix.VistaBox
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.rdoJobStatus = New System.Windows.Forms.Panel
        Me.rdoJobStatus_E = New System.Windows.Forms.RadioButton
        Me.rdoJobStatus_D = New System.Windows.Forms.RadioButton
        Me.rdoJobStatus_C = New System.Windows.Forms.RadioButton
        Me.rdoJobStatus_B = New System.Windows.Forms.RadioButton
        Me.rdoJobStatus_A = New System.Windows.Forms.RadioButton
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.VistaPanel1.SuspendLayout()
        Me.rdoJobStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(592, 552)
        Me.btnOk.Text = "완료처리"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(688, 552)
        Me.btnCancel.Text = "닫기"
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "등록일"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "요청사항"
        Me.ColumnHeader2.Width = 410
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "피드백"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 55
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "적용버전"
        Me.ColumnHeader4.Width = 65
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.Splitter1)
        Me.Panel3.Controls.Add(Me.VistaPanel1)
        Me.Panel3.Location = New System.Drawing.Point(8, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(770, 536)
        Me.Panel3.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtFeedBack)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtDetailText)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 232)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(768, 302)
        Me.Panel1.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(16, 200)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 24)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "답변:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFeedBack
        '
        Me.txtFeedBack.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFeedBack.BackColor = System.Drawing.Color.White
        Me.txtFeedBack.fnInputAutoComma = False
        Me.txtFeedBack.fnInputDecimalPoint = False
        Me.txtFeedBack.fnInputMinus = False
        Me.txtFeedBack.fnInputNumber = False
        Me.txtFeedBack.fnInputPlus = False
        Me.txtFeedBack.fnInputRequire = False
        Me.txtFeedBack.fnSetBackColorChange = True
        Me.txtFeedBack.fnSetEnterToTabTF = False
        Me.txtFeedBack.fnTextDefault = ""
        Me.txtFeedBack.ForeColor = System.Drawing.Color.Black
        Me.txtFeedBack.Location = New System.Drawing.Point(104, 192)
        Me.txtFeedBack.MaxLength = 100
        Me.txtFeedBack.Multiline = True
        Me.txtFeedBack.Name = "txtFeedBack"
        Me.txtFeedBack.ReadOnly = True
        Me.txtFeedBack.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFeedBack.Size = New System.Drawing.Size(648, 94)
        Me.txtFeedBack.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 24)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "내용:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDetailText
        '
        Me.txtDetailText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetailText.BackColor = System.Drawing.Color.White
        Me.txtDetailText.fnInputAutoComma = False
        Me.txtDetailText.fnInputDecimalPoint = False
        Me.txtDetailText.fnInputMinus = False
        Me.txtDetailText.fnInputNumber = False
        Me.txtDetailText.fnInputPlus = False
        Me.txtDetailText.fnInputRequire = False
        Me.txtDetailText.fnSetBackColorChange = True
        Me.txtDetailText.fnSetEnterToTabTF = False
        Me.txtDetailText.fnTextDefault = ""
        Me.txtDetailText.ForeColor = System.Drawing.Color.Black
        Me.txtDetailText.Location = New System.Drawing.Point(104, 16)
        Me.txtDetailText.MaxLength = 100
        Me.txtDetailText.Multiline = True
        Me.txtDetailText.Name = "txtDetailText"
        Me.txtDetailText.ReadOnly = True
        Me.txtDetailText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetailText.Size = New System.Drawing.Size(648, 168)
        Me.txtDetailText.TabIndex = 4
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 224)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(768, 8)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'VistaPanel1
        '
        Me.VistaPanel1.Controls.Add(Me.lblDivText)
        Me.VistaPanel1.Controls.Add(Me.lvList)
        Me.VistaPanel1.Controls.Add(Me.Label5)
        Me.VistaPanel1.Controls.Add(Me.txtMeText)
        Me.VistaPanel1.Controls.Add(Me.Label8)
        Me.VistaPanel1.Controls.Add(Me.Label4)
        Me.VistaPanel1.Controls.Add(Me.txtJobTitle)
        Me.VistaPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.VistaPanel1.Location = New System.Drawing.Point(0, 0)
        Me.VistaPanel1.Name = "VistaPanel1"
        Me.VistaPanel1.Size = New System.Drawing.Size(768, 224)
        Me.VistaPanel1.TabIndex = 0
        '
        'lblDivText
        '
        Me.lblDivText.BackColor = System.Drawing.Color.Transparent
        Me.lblDivText.Location = New System.Drawing.Point(430, 48)
        Me.lblDivText.Name = "lblDivText"
        Me.lblDivText.Size = New System.Drawing.Size(120, 24)
        Me.lblDivText.TabIndex = 2
        Me.lblDivText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.lvList.fnAutoSizeColumn = False
        Me.lvList.fnAutoSort = True
        Me.lvList.fnAutoSortEndUpdate = True
        Me.lvList.fnCurrentIndex = -1
        Me.lvList.fnCurrentListItemKey = ""
        Me.lvList.fnSelectedIndex = -1
        Me.lvList.fnSetColumnSizeSaveTF = True
        Me.lvList.fnUseFilterTF = False
        Me.lvList.fnUseHideTF = False
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(104, 80)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(648, 128)
        Me.lvList.TabIndex = 15
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "등록일"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "요청사항"
        Me.ColumnHeader6.Width = 250
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "피드백"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader7.Width = 250
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(16, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 24)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "폼이름:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMeText
        '
        Me.txtMeText.fnInputAutoComma = False
        Me.txtMeText.fnInputDecimalPoint = False
        Me.txtMeText.fnInputMinus = False
        Me.txtMeText.fnInputNumber = False
        Me.txtMeText.fnInputPlus = False
        Me.txtMeText.fnInputRequire = False
        Me.txtMeText.fnSetBackColorChange = True
        Me.txtMeText.fnSetEnterToTabTF = False
        Me.txtMeText.fnTextDefault = ""
        Me.txtMeText.Location = New System.Drawing.Point(104, 18)
        Me.txtMeText.MaxLength = 100
        Me.txtMeText.Name = "txtMeText"
        Me.txtMeText.Size = New System.Drawing.Size(320, 21)
        Me.txtMeText.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(16, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 24)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "요청사항"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(16, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 24)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "제목:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJobTitle
        '
        Me.txtJobTitle.fnInputAutoComma = False
        Me.txtJobTitle.fnInputDecimalPoint = False
        Me.txtJobTitle.fnInputMinus = False
        Me.txtJobTitle.fnInputNumber = False
        Me.txtJobTitle.fnInputPlus = False
        Me.txtJobTitle.fnInputRequire = False
        Me.txtJobTitle.fnSetBackColorChange = True
        Me.txtJobTitle.fnSetEnterToTabTF = False
        Me.txtJobTitle.fnTextDefault = ""
        Me.txtJobTitle.Location = New System.Drawing.Point(104, 50)
        Me.txtJobTitle.MaxLength = 100
        Me.txtJobTitle.Name = "txtJobTitle"
        Me.txtJobTitle.Size = New System.Drawing.Size(320, 21)
        Me.txtJobTitle.TabIndex = 11
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(496, 551)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(88, 24)
        Me.btnAdd.TabIndex = 19
        Me.btnAdd.Text = "추가접수"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(376, 552)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 24)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "답변저장"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Visible = False
        '
        'rdoJobStatus
        '
        Me.rdoJobStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rdoJobStatus.BackColor = System.Drawing.Color.Transparent
        Me.rdoJobStatus.Controls.Add(Me.rdoJobStatus_E)
        Me.rdoJobStatus.Controls.Add(Me.rdoJobStatus_D)
        Me.rdoJobStatus.Controls.Add(Me.rdoJobStatus_C)
        Me.rdoJobStatus.Controls.Add(Me.rdoJobStatus_B)
        Me.rdoJobStatus.Controls.Add(Me.rdoJobStatus_A)
        Me.rdoJobStatus.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoJobStatus.Location = New System.Drawing.Point(8, 552)
        Me.rdoJobStatus.Name = "rdoJobStatus"
        Me.rdoJobStatus.Size = New System.Drawing.Size(368, 21)
        Me.rdoJobStatus.TabIndex = 144
        Me.rdoJobStatus.Visible = False
        '
        'rdoJobStatus_E
        '
        Me.rdoJobStatus_E.AutoSize = True
        Me.rdoJobStatus_E.BackColor = System.Drawing.Color.Transparent
        Me.rdoJobStatus_E.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoJobStatus_E.ForeColor = System.Drawing.Color.Black
        Me.rdoJobStatus_E.Location = New System.Drawing.Point(304, 0)
        Me.rdoJobStatus_E.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoJobStatus_E.Name = "rdoJobStatus_E"
        Me.rdoJobStatus_E.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoJobStatus_E.Size = New System.Drawing.Size(55, 21)
        Me.rdoJobStatus_E.TabIndex = 4
        Me.rdoJobStatus_E.Text = "보류"
        Me.rdoJobStatus_E.UseVisualStyleBackColor = False
        '
        'rdoJobStatus_D
        '
        Me.rdoJobStatus_D.AutoSize = True
        Me.rdoJobStatus_D.BackColor = System.Drawing.Color.Transparent
        Me.rdoJobStatus_D.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoJobStatus_D.ForeColor = System.Drawing.Color.Black
        Me.rdoJobStatus_D.Location = New System.Drawing.Point(249, 0)
        Me.rdoJobStatus_D.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoJobStatus_D.Name = "rdoJobStatus_D"
        Me.rdoJobStatus_D.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoJobStatus_D.Size = New System.Drawing.Size(55, 21)
        Me.rdoJobStatus_D.TabIndex = 3
        Me.rdoJobStatus_D.Text = "완료"
        Me.rdoJobStatus_D.UseVisualStyleBackColor = False
        '
        'rdoJobStatus_C
        '
        Me.rdoJobStatus_C.AutoSize = True
        Me.rdoJobStatus_C.BackColor = System.Drawing.Color.Transparent
        Me.rdoJobStatus_C.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoJobStatus_C.ForeColor = System.Drawing.Color.Black
        Me.rdoJobStatus_C.Location = New System.Drawing.Point(158, 0)
        Me.rdoJobStatus_C.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoJobStatus_C.Name = "rdoJobStatus_C"
        Me.rdoJobStatus_C.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoJobStatus_C.Size = New System.Drawing.Size(91, 21)
        Me.rdoJobStatus_C.TabIndex = 2
        Me.rdoJobStatus_C.Text = "테스트요청"
        Me.rdoJobStatus_C.UseVisualStyleBackColor = False
        '
        'rdoJobStatus_B
        '
        Me.rdoJobStatus_B.AutoSize = True
        Me.rdoJobStatus_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoJobStatus_B.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoJobStatus_B.ForeColor = System.Drawing.Color.Red
        Me.rdoJobStatus_B.Location = New System.Drawing.Point(55, 0)
        Me.rdoJobStatus_B.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoJobStatus_B.Name = "rdoJobStatus_B"
        Me.rdoJobStatus_B.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoJobStatus_B.Size = New System.Drawing.Size(103, 21)
        Me.rdoJobStatus_B.TabIndex = 1
        Me.rdoJobStatus_B.Text = "업데이트예정"
        Me.rdoJobStatus_B.UseVisualStyleBackColor = False
        '
        'rdoJobStatus_A
        '
        Me.rdoJobStatus_A.AutoSize = True
        Me.rdoJobStatus_A.BackColor = System.Drawing.Color.Transparent
        Me.rdoJobStatus_A.Checked = True
        Me.rdoJobStatus_A.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoJobStatus_A.ForeColor = System.Drawing.Color.Blue
        Me.rdoJobStatus_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoJobStatus_A.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoJobStatus_A.Name = "rdoJobStatus_A"
        Me.rdoJobStatus_A.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoJobStatus_A.Size = New System.Drawing.Size(55, 21)
        Me.rdoJobStatus_A.TabIndex = 0
        Me.rdoJobStatus_A.TabStop = True
        Me.rdoJobStatus_A.Text = "접수"
        Me.rdoJobStatus_A.UseVisualStyleBackColor = False
        '
        'frmJobRequestInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(784, 582)
        Me.Controls.Add(Me.rdoJobStatus)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Panel3)
        Me.MinimumSize = New System.Drawing.Size(800, 620)
        Me.Name = "frmJobRequestInfo"
        Me.Text = "프로그램 요청사항 정보"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.Panel3, 0)
        Me.Controls.SetChildIndex(Me.btnAdd, 0)
        Me.Controls.SetChildIndex(Me.btnSave, 0)
        Me.Controls.SetChildIndex(Me.rdoJobStatus, 0)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.VistaPanel1.ResumeLayout(False)
        Me.VistaPanel1.PerformLayout()
        Me.rdoJobStatus.ResumeLayout(False)
        Me.rdoJobStatus.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend VistaPanel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMeText As RaltaRix.VistaBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtJobTitle As RaltaRix.VistaBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lvList As RaltaRix.VistaList
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDivText As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFeedBack As RaltaRix.VistaBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDetailText As RaltaRix.VistaBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents rdoJobStatus As System.Windows.Forms.Panel
    Friend WithEvents rdoJobStatus_E As System.Windows.Forms.RadioButton
    Friend WithEvents rdoJobStatus_D As System.Windows.Forms.RadioButton
    Friend WithEvents rdoJobStatus_C As System.Windows.Forms.RadioButton
    Friend WithEvents rdoJobStatus_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoJobStatus_A As System.Windows.Forms.RadioButton
End Class
