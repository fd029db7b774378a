<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsCallBackReg
    Inherits RaltaRix.frm0ParentsShowDialog

    'Form은 Dispose를 재정의하여 구성요소 목록을 정리합니다.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSmsCallBackReg))
        Me.lvList = New RaltaRix.VistaList
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader28 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.imgList2_18 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlInfo = New System.Windows.Forms.Panel
        Me.rdoPublicTF = New System.Windows.Forms.Panel
        Me.rdoPublicTF_FALSE = New System.Windows.Forms.RadioButton
        Me.rdoPublicTF_TRUE = New System.Windows.Forms.RadioButton
        Me.rdoAuthDiv = New System.Windows.Forms.Panel
        Me.rdoAuthDiv_B = New System.Windows.Forms.RadioButton
        Me.rdoAuthDiv_A = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnAuth = New System.Windows.Forms.Button
        Me.txtCallBack = New RaltaRix.VistaPhone
        Me.lblError = New System.Windows.Forms.Label
        Me.lblRemind = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPublicTF = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtEtcMemo = New RaltaRix.VistaBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtAuthNumber = New RaltaRix.VistaBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnInit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose2 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnUserAuth = New System.Windows.Forms.Button
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.TimerArs = New System.Windows.Forms.Timer(Me.components)
        Me.pnlInfo.SuspendLayout()
        Me.rdoPublicTF.SuspendLayout()
        Me.rdoAuthDiv.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(514, 256)
        Me.btnOk.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(610, 256)
        Me.btnCancel.Text = "닫기"
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvList.BackColor = System.Drawing.SystemColors.Window
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader28, Me.ColumnHeader2})
        Me.lvList.Enabled = False
        Me.lvList.fnAutoSizeColumn = False
        Me.lvList.fnAutoSort = True
        Me.lvList.fnAutoSortEndUpdate = True
        Me.lvList.fnCurrentIndex = -1
        Me.lvList.fnCurrentListItemKey = ""
        Me.lvList.fnSelectedIndex = -1
        Me.lvList.fnSetColumnSizeSaveTF = True
        Me.lvList.fnUseFilterTF = False
        Me.lvList.fnUseFinderTF = False
        Me.lvList.fnUseHideTF = False
        Me.lvList.FullRowSelect = True
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(8, 40)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(336, 240)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 2
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "제목"
        Me.ColumnHeader1.Width = 130
        '
        'ColumnHeader28
        '
        Me.ColumnHeader28.Text = "발신번호"
        Me.ColumnHeader28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader28.Width = 90
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "등록일"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 90
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnlInfo
        '
        Me.pnlInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInfo.AutoScroll = True
        Me.pnlInfo.BackColor = System.Drawing.Color.White
        Me.pnlInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInfo.Controls.Add(Me.rdoPublicTF)
        Me.pnlInfo.Controls.Add(Me.rdoAuthDiv)
        Me.pnlInfo.Controls.Add(Me.Button1)
        Me.pnlInfo.Controls.Add(Me.btnAuth)
        Me.pnlInfo.Controls.Add(Me.txtCallBack)
        Me.pnlInfo.Controls.Add(Me.lblError)
        Me.pnlInfo.Controls.Add(Me.lblRemind)
        Me.pnlInfo.Controls.Add(Me.Label3)
        Me.pnlInfo.Controls.Add(Me.Label1)
        Me.pnlInfo.Controls.Add(Me.lblPublicTF)
        Me.pnlInfo.Controls.Add(Me.Label2)
        Me.pnlInfo.Controls.Add(Me.Label5)
        Me.pnlInfo.Controls.Add(Me.txtEtcMemo)
        Me.pnlInfo.Controls.Add(Me.Label15)
        Me.pnlInfo.Controls.Add(Me.txtAuthNumber)
        Me.pnlInfo.Enabled = False
        Me.pnlInfo.Location = New System.Drawing.Point(352, 40)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(346, 240)
        Me.pnlInfo.TabIndex = 3
        '
        'rdoPublicTF
        '
        Me.rdoPublicTF.BackColor = System.Drawing.Color.Transparent
        Me.rdoPublicTF.Controls.Add(Me.rdoPublicTF_FALSE)
        Me.rdoPublicTF.Controls.Add(Me.rdoPublicTF_TRUE)
        Me.rdoPublicTF.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoPublicTF.Location = New System.Drawing.Point(79, 16)
        Me.rdoPublicTF.Name = "rdoPublicTF"
        Me.rdoPublicTF.Size = New System.Drawing.Size(161, 21)
        Me.rdoPublicTF.TabIndex = 1
        '
        'rdoPublicTF_FALSE
        '
        Me.rdoPublicTF_FALSE.AutoSize = True
        Me.rdoPublicTF_FALSE.BackColor = System.Drawing.Color.Transparent
        Me.rdoPublicTF_FALSE.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPublicTF_FALSE.Location = New System.Drawing.Point(55, 0)
        Me.rdoPublicTF_FALSE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPublicTF_FALSE.Name = "rdoPublicTF_FALSE"
        Me.rdoPublicTF_FALSE.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoPublicTF_FALSE.Size = New System.Drawing.Size(79, 21)
        Me.rdoPublicTF_FALSE.TabIndex = 1
        Me.rdoPublicTF_FALSE.Text = "나만사용"
        Me.rdoPublicTF_FALSE.UseVisualStyleBackColor = False
        '
        'rdoPublicTF_TRUE
        '
        Me.rdoPublicTF_TRUE.AutoSize = True
        Me.rdoPublicTF_TRUE.BackColor = System.Drawing.Color.Transparent
        Me.rdoPublicTF_TRUE.Checked = True
        Me.rdoPublicTF_TRUE.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoPublicTF_TRUE.Location = New System.Drawing.Point(0, 0)
        Me.rdoPublicTF_TRUE.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoPublicTF_TRUE.Name = "rdoPublicTF_TRUE"
        Me.rdoPublicTF_TRUE.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoPublicTF_TRUE.Size = New System.Drawing.Size(55, 21)
        Me.rdoPublicTF_TRUE.TabIndex = 0
        Me.rdoPublicTF_TRUE.TabStop = True
        Me.rdoPublicTF_TRUE.Text = "공유"
        Me.rdoPublicTF_TRUE.UseVisualStyleBackColor = False
        '
        'rdoAuthDiv
        '
        Me.rdoAuthDiv.BackColor = System.Drawing.Color.Transparent
        Me.rdoAuthDiv.Controls.Add(Me.rdoAuthDiv_B)
        Me.rdoAuthDiv.Controls.Add(Me.rdoAuthDiv_A)
        Me.rdoAuthDiv.Enabled = False
        Me.rdoAuthDiv.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.rdoAuthDiv.Location = New System.Drawing.Point(79, 128)
        Me.rdoAuthDiv.Name = "rdoAuthDiv"
        Me.rdoAuthDiv.Size = New System.Drawing.Size(161, 21)
        Me.rdoAuthDiv.TabIndex = 8
        '
        'rdoAuthDiv_B
        '
        Me.rdoAuthDiv_B.AutoSize = True
        Me.rdoAuthDiv_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoAuthDiv_B.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoAuthDiv_B.Location = New System.Drawing.Point(82, 0)
        Me.rdoAuthDiv_B.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoAuthDiv_B.Name = "rdoAuthDiv_B"
        Me.rdoAuthDiv_B.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoAuthDiv_B.Size = New System.Drawing.Size(79, 21)
        Me.rdoAuthDiv_B.TabIndex = 1
        Me.rdoAuthDiv_B.Text = "ARS인증"
        Me.rdoAuthDiv_B.UseVisualStyleBackColor = False
        '
        'rdoAuthDiv_A
        '
        Me.rdoAuthDiv_A.AutoSize = True
        Me.rdoAuthDiv_A.BackColor = System.Drawing.Color.Transparent
        Me.rdoAuthDiv_A.Checked = True
        Me.rdoAuthDiv_A.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdoAuthDiv_A.Location = New System.Drawing.Point(0, 0)
        Me.rdoAuthDiv_A.Margin = New System.Windows.Forms.Padding(0)
        Me.rdoAuthDiv_A.Name = "rdoAuthDiv_A"
        Me.rdoAuthDiv_A.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.rdoAuthDiv_A.Size = New System.Drawing.Size(82, 21)
        Me.rdoAuthDiv_A.TabIndex = 0
        Me.rdoAuthDiv_A.TabStop = True
        Me.rdoAuthDiv_A.Text = "SMS인증"
        Me.rdoAuthDiv_A.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(242, 184)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "인증요청"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnAuth
        '
        Me.btnAuth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAuth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAuth.Enabled = False
        Me.btnAuth.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAuth.Location = New System.Drawing.Point(242, 126)
        Me.btnAuth.Name = "btnAuth"
        Me.btnAuth.Size = New System.Drawing.Size(88, 24)
        Me.btnAuth.TabIndex = 9
        Me.btnAuth.Text = "인증요청"
        Me.btnAuth.UseVisualStyleBackColor = True
        '
        'txtCallBack
        '
        Me.txtCallBack.BackColor = System.Drawing.Color.White
        Me.txtCallBack.fnNumberType = RaltaRix.VistaPhone.InputType.All
        Me.txtCallBack.fnSetBackColorChange = True
        Me.txtCallBack.fnSetEnterToTabTF = True
        Me.txtCallBack.fnSetHideMidTF = False
        Me.txtCallBack.Location = New System.Drawing.Point(80, 80)
        Me.txtCallBack.Name = "txtCallBack"
        Me.txtCallBack.Size = New System.Drawing.Size(136, 21)
        Me.txtCallBack.TabIndex = 5
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.Color.Transparent
        Me.lblError.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.Blue
        Me.lblError.Location = New System.Drawing.Point(40, 104)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(288, 16)
        Me.lblError.TabIndex = 6
        Me.lblError.Text = "* 대표번호 오류-지역번호를 제외하고 입력하세요."
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRemind
        '
        Me.lblRemind.BackColor = System.Drawing.Color.Transparent
        Me.lblRemind.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblRemind.ForeColor = System.Drawing.Color.Red
        Me.lblRemind.Location = New System.Drawing.Point(88, 192)
        Me.lblRemind.Name = "lblRemind"
        Me.lblRemind.Size = New System.Drawing.Size(96, 21)
        Me.lblRemind.TabIndex = 13
        Me.lblRemind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(16, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 21)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "유효시간"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 160)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 21)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "인증번호"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPublicTF
        '
        Me.lblPublicTF.BackColor = System.Drawing.Color.Transparent
        Me.lblPublicTF.ForeColor = System.Drawing.Color.Black
        Me.lblPublicTF.Location = New System.Drawing.Point(16, 16)
        Me.lblPublicTF.Name = "lblPublicTF"
        Me.lblPublicTF.Size = New System.Drawing.Size(56, 21)
        Me.lblPublicTF.TabIndex = 0
        Me.lblPublicTF.Text = "공유"
        Me.lblPublicTF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 21)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "인증방식"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(16, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 21)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "제목"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEtcMemo
        '
        Me.txtEtcMemo.BackColor = System.Drawing.Color.White
        Me.txtEtcMemo.fnInputAutoComma = False
        Me.txtEtcMemo.fnInputDecimalPoint = False
        Me.txtEtcMemo.fnInputMinus = False
        Me.txtEtcMemo.fnInputNumber = False
        Me.txtEtcMemo.fnInputPlus = False
        Me.txtEtcMemo.fnInputRequire = False
        Me.txtEtcMemo.fnSetBackColorChange = True
        Me.txtEtcMemo.fnSetEnterToTabTF = True
        Me.txtEtcMemo.fnTextDefault = ""
        Me.txtEtcMemo.ForeColor = System.Drawing.Color.Black
        Me.txtEtcMemo.Location = New System.Drawing.Point(79, 48)
        Me.txtEtcMemo.MaxLength = 20
        Me.txtEtcMemo.Name = "txtEtcMemo"
        Me.txtEtcMemo.Size = New System.Drawing.Size(161, 21)
        Me.txtEtcMemo.TabIndex = 3
        Me.txtEtcMemo.TabStop = False
        Me.txtEtcMemo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(16, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 21)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "발신번호"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAuthNumber
        '
        Me.txtAuthNumber.BackColor = System.Drawing.Color.White
        Me.txtAuthNumber.fnInputAutoComma = False
        Me.txtAuthNumber.fnInputDecimalPoint = False
        Me.txtAuthNumber.fnInputMinus = False
        Me.txtAuthNumber.fnInputNumber = False
        Me.txtAuthNumber.fnInputPlus = False
        Me.txtAuthNumber.fnInputRequire = False
        Me.txtAuthNumber.fnSetBackColorChange = True
        Me.txtAuthNumber.fnSetEnterToTabTF = True
        Me.txtAuthNumber.fnTextDefault = ""
        Me.txtAuthNumber.ForeColor = System.Drawing.Color.Black
        Me.txtAuthNumber.Location = New System.Drawing.Point(80, 160)
        Me.txtAuthNumber.MaxLength = 20
        Me.txtAuthNumber.Name = "txtAuthNumber"
        Me.txtAuthNumber.Size = New System.Drawing.Size(136, 21)
        Me.txtAuthNumber.TabIndex = 11
        Me.txtAuthNumber.TabStop = False
        Me.txtAuthNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(17, 208)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(319, 57)
        Me.TextBox1.TabIndex = 160
        Me.TextBox1.Visible = False
        '
        'btnInit
        '
        Me.btnInit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnInit.Image = CType(resources.GetObject("btnInit.Image"), System.Drawing.Image)
        Me.btnInit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInit.Location = New System.Drawing.Point(16, 0)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(88, 24)
        Me.btnInit.TabIndex = 0
        Me.btnInit.Text = "  초기화(&R)"
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(208, 0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(88, 24)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "삭제"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(112, 0)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(88, 24)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = " 저장(&S)"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose2
        '
        Me.btnClose2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose2.Image = CType(resources.GetObject("btnClose2.Image"), System.Drawing.Image)
        Me.btnClose2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose2.Location = New System.Drawing.Point(305, 1)
        Me.btnClose2.Name = "btnClose2"
        Me.btnClose2.Size = New System.Drawing.Size(88, 24)
        Me.btnClose2.TabIndex = 3
        Me.btnClose2.Text = "닫기"
        Me.btnClose2.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'btnUserAuth
        '
        Me.btnUserAuth.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnUserAuth.Image = CType(resources.GetObject("btnUserAuth.Image"), System.Drawing.Image)
        Me.btnUserAuth.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUserAuth.Location = New System.Drawing.Point(8, 8)
        Me.btnUserAuth.Name = "btnUserAuth"
        Me.btnUserAuth.Size = New System.Drawing.Size(88, 24)
        Me.btnUserAuth.TabIndex = 0
        Me.btnUserAuth.Text = "  본인인증"
        Me.btnUserAuth.UseVisualStyleBackColor = True
        '
        'pnlButton
        '
        Me.pnlButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlButton.Controls.Add(Me.btnInit)
        Me.pnlButton.Controls.Add(Me.btnClose2)
        Me.pnlButton.Controls.Add(Me.btnSave)
        Me.pnlButton.Controls.Add(Me.btnDelete)
        Me.pnlButton.Enabled = False
        Me.pnlButton.Location = New System.Drawing.Point(298, 8)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(400, 31)
        Me.pnlButton.TabIndex = 1
        '
        'TimerArs
        '
        Me.TimerArs.Interval = 1000
        '
        'frmSmsCallBackReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(704, 286)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnUserAuth)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.lvList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSmsCallBackReg"
        Me.Text = "발신번호 등록"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.lvList, 0)
        Me.Controls.SetChildIndex(Me.pnlInfo, 0)
        Me.Controls.SetChildIndex(Me.btnUserAuth, 0)
        Me.Controls.SetChildIndex(Me.TextBox1, 0)
        Me.Controls.SetChildIndex(Me.pnlButton, 0)
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        Me.rdoPublicTF.ResumeLayout(False)
        Me.rdoPublicTF.PerformLayout()
        Me.rdoAuthDiv.ResumeLayout(False)
        Me.rdoAuthDiv.PerformLayout()
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvList As RaltaRix.VistaList
    Friend WithEvents ColumnHeader28 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtAuthNumber As RaltaRix.VistaBox
    Friend WithEvents txtCallBack As RaltaRix.VistaPhone
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnClose2 As System.Windows.Forms.Button
    Friend WithEvents btnAuth As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdoAuthDiv As System.Windows.Forms.Panel
    Friend WithEvents rdoAuthDiv_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAuthDiv_A As System.Windows.Forms.RadioButton
    Public WithEvents imgList2_18 As System.Windows.Forms.ImageList
    Friend WithEvents lblRemind As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents btnUserAuth As System.Windows.Forms.Button
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents rdoPublicTF As System.Windows.Forms.Panel
    Friend WithEvents rdoPublicTF_FALSE As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPublicTF_TRUE As System.Windows.Forms.RadioButton
    Friend WithEvents lblPublicTF As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEtcMemo As RaltaRix.VistaBox
    Friend WithEvents TimerArs As System.Windows.Forms.Timer
End Class
