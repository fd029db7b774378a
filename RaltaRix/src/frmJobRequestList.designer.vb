<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJobRequestList
    Inherits RaltaRix.frm0ParentsMdiChild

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJobRequestList))
        Me.dtpDate = New RaltaRix.PriviNixDateTermPicker
        Me.cboJobStatus = New System.Windows.Forms.ComboBox
        Me.btnComplite = New System.Windows.Forms.Button
        Me.btnShow = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lvList = New RaltaRix.VistaList
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.imgList2_18 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnStatus = New System.Windows.Forms.Panel
        Me.lblText5 = New System.Windows.Forms.Label
        Me.lblText4 = New System.Windows.Forms.Label
        Me.lblText3 = New System.Windows.Forms.Label
        Me.lblText2 = New System.Windows.Forms.Label
        Me.lblText1 = New System.Windows.Forms.Label
        Me.lblSpilt0 = New System.Windows.Forms.Label
        Me.pnlContents.SuspendLayout()
        Me.pnTopButton.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.pnStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlContents
        '
        Me.pnlContents.Controls.Add(Me.lvList)
        Me.pnlContents.Size = New System.Drawing.Size(976, 440)
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.Images.SetKeyName(0, "tag_blue.gif")
        Me.imgList.Images.SetKeyName(1, "tag_red.gif")
        Me.imgList.Images.SetKeyName(2, "tag_violet.gif")
        Me.imgList.Images.SetKeyName(3, "i_1.gif")
        Me.imgList.Images.SetKeyName(4, "sh1.gif")
        Me.imgList.Images.SetKeyName(5, "sh2.gif")
        Me.imgList.Images.SetKeyName(6, "sh3.gif")
        Me.imgList.Images.SetKeyName(7, "subject1.gif")
        Me.imgList.Images.SetKeyName(8, "subject2.gif")
        Me.imgList.Images.SetKeyName(9, "subject3.gif")
        Me.imgList.Images.SetKeyName(10, "attend1.gif")
        Me.imgList.Images.SetKeyName(11, "attend2.gif")
        Me.imgList.Images.SetKeyName(12, "book1.gif")
        Me.imgList.Images.SetKeyName(13, "book3.gif")
        Me.imgList.Images.SetKeyName(14, "cash1.gif")
        Me.imgList.Images.SetKeyName(15, "cash2.gif")
        '
        'pnTopButton
        '
        Me.pnTopButton.Controls.Add(Me.btnComplite)
        Me.pnTopButton.Controls.Add(Me.btnShow)
        Me.pnTopButton.Controls.Add(Me.btnAdd)
        Me.pnTopButton.Size = New System.Drawing.Size(992, 48)
        Me.pnTopButton.Controls.SetChildIndex(Me.btnClose, 0)
        Me.pnTopButton.Controls.SetChildIndex(Me.btnPrint, 0)
        Me.pnTopButton.Controls.SetChildIndex(Me.btnExcel, 0)
        Me.pnTopButton.Controls.SetChildIndex(Me.btnRefresh, 0)
        Me.pnTopButton.Controls.SetChildIndex(Me.btnAdd, 0)
        Me.pnTopButton.Controls.SetChildIndex(Me.btnShow, 0)
        Me.pnTopButton.Controls.SetChildIndex(Me.btnComplite, 0)
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(368, 8)
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(296, 8)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(440, 8)
        '
        'pnlSearch
        '
        Me.pnlSearch.Controls.Add(Me.cboJobStatus)
        Me.pnlSearch.Controls.Add(Me.dtpDate)
        Me.pnlSearch.Size = New System.Drawing.Size(992, 40)
        Me.pnlSearch.Controls.SetChildIndex(Me.lblTopLine1, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.lblTopLine2, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.btnSearch, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.txtKeyword, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.dtpDate, 0)
        Me.pnlSearch.Controls.SetChildIndex(Me.cboJobStatus, 0)
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(384, 9)
        '
        'btnSearch
        '
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(512, 9)
        '
        'lblTopLine1
        '
        Me.lblTopLine1.Size = New System.Drawing.Size(992, 1)
        '
        'lblTopLine2
        '
        Me.lblTopLine2.Size = New System.Drawing.Size(992, 1)
        '
        'dtpDate
        '
        Me.dtpDate.BackColor = System.Drawing.Color.Transparent
        Me.dtpDate.fnSetCalendarEnentEnabled = False
        Me.dtpDate.fnSetCustomFormat = "yyyy년 MM월"
        Me.dtpDate.fnSetCustomFormatUseTF = False
        Me.dtpDate.fnSetEnterToTabTF = False
        Me.dtpDate.fnSetMaxTerm = 36
        Me.dtpDate.fnSetPreNextTerm = RaltaRix.PriviNixDateTermPicker.PreNextTermDiv.TermOneMonth
        Me.dtpDate.fnSetViewDefaultTerm = False
        Me.dtpDate.fnSetViewTermEnabled = True
        Me.dtpDate.Location = New System.Drawing.Point(8, 9)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(240, 21)
        Me.dtpDate.TabIndex = 16
        '
        'cboJobStatus
        '
        Me.cboJobStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJobStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboJobStatus.Font = New System.Drawing.Font("굴림", 10.0!)
        Me.cboJobStatus.FormattingEnabled = True
        Me.cboJobStatus.Location = New System.Drawing.Point(256, 9)
        Me.cboJobStatus.Name = "cboJobStatus"
        Me.cboJobStatus.Size = New System.Drawing.Size(120, 21)
        Me.cboJobStatus.TabIndex = 63
        '
        'btnComplite
        '
        Me.btnComplite.ForeColor = System.Drawing.Color.Red
        Me.btnComplite.Location = New System.Drawing.Point(224, 8)
        Me.btnComplite.Name = "btnComplite"
        Me.btnComplite.Size = New System.Drawing.Size(64, 32)
        Me.btnComplite.TabIndex = 21
        Me.btnComplite.Text = "완료처리"
        Me.btnComplite.UseVisualStyleBackColor = True
        '
        'btnShow
        '
        Me.btnShow.ForeColor = System.Drawing.Color.Blue
        Me.btnShow.Location = New System.Drawing.Point(152, 8)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(64, 32)
        Me.btnShow.TabIndex = 20
        Me.btnShow.Text = "보기"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.ForeColor = System.Drawing.Color.Blue
        Me.btnAdd.Location = New System.Drawing.Point(80, 8)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 32)
        Me.btnAdd.TabIndex = 19
        Me.btnAdd.Text = "등록"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvList.CheckBoxes = True
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.lvList.fnAutoSizeColumn = False
        Me.lvList.fnAutoSort = True
        Me.lvList.fnAutoSortEndUpdate = True
        Me.lvList.fnCurrentIndex = -1
        Me.lvList.fnCurrentListItemKey = ""
        Me.lvList.fnSelectedIndex = -1
        Me.lvList.fnSetColumnSizeSaveTF = True
        Me.lvList.FullRowSelect = True
        Me.lvList.GridLines = True
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(0, 0)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(976, 440)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 1
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "등록일"
        Me.ColumnHeader1.Width = 110
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "상태"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 80
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "폼이름"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 150
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "제목"
        Me.ColumnHeader4.Width = 300
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "피드백"
        Me.ColumnHeader5.Width = 300
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'pnStatus
        '
        Me.pnStatus.BackColor = System.Drawing.Color.Transparent
        Me.pnStatus.Controls.Add(Me.lblText5)
        Me.pnStatus.Controls.Add(Me.lblText4)
        Me.pnStatus.Controls.Add(Me.lblText3)
        Me.pnStatus.Controls.Add(Me.lblText2)
        Me.pnStatus.Controls.Add(Me.lblText1)
        Me.pnStatus.Controls.Add(Me.lblSpilt0)
        Me.pnStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnStatus.Location = New System.Drawing.Point(0, 542)
        Me.pnStatus.Name = "pnStatus"
        Me.pnStatus.Size = New System.Drawing.Size(992, 24)
        Me.pnStatus.TabIndex = 151
        '
        'lblText5
        '
        Me.lblText5.BackColor = System.Drawing.Color.Transparent
        Me.lblText5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblText5.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText5.Location = New System.Drawing.Point(730, 0)
        Me.lblText5.Name = "lblText5"
        Me.lblText5.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText5.Size = New System.Drawing.Size(262, 24)
        Me.lblText5.TabIndex = 10
        Me.lblText5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText4
        '
        Me.lblText4.BackColor = System.Drawing.Color.Transparent
        Me.lblText4.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText4.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText4.Location = New System.Drawing.Point(476, 0)
        Me.lblText4.Name = "lblText4"
        Me.lblText4.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText4.Size = New System.Drawing.Size(254, 24)
        Me.lblText4.TabIndex = 8
        Me.lblText4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText3
        '
        Me.lblText3.BackColor = System.Drawing.Color.Transparent
        Me.lblText3.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText3.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText3.Location = New System.Drawing.Point(318, 0)
        Me.lblText3.Name = "lblText3"
        Me.lblText3.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText3.Size = New System.Drawing.Size(158, 24)
        Me.lblText3.TabIndex = 6
        Me.lblText3.Text = "*고객:0건"
        Me.lblText3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText2
        '
        Me.lblText2.BackColor = System.Drawing.Color.Transparent
        Me.lblText2.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText2.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText2.Location = New System.Drawing.Point(248, 0)
        Me.lblText2.Name = "lblText2"
        Me.lblText2.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText2.Size = New System.Drawing.Size(70, 24)
        Me.lblText2.TabIndex = 4
        Me.lblText2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblText1
        '
        Me.lblText1.BackColor = System.Drawing.Color.Transparent
        Me.lblText1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblText1.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblText1.Location = New System.Drawing.Point(8, 0)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
        Me.lblText1.Size = New System.Drawing.Size(240, 24)
        Me.lblText1.TabIndex = 2
        Me.lblText1.Text = "*그룹:0건"
        Me.lblText1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSpilt0
        '
        Me.lblSpilt0.BackColor = System.Drawing.Color.Transparent
        Me.lblSpilt0.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSpilt0.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblSpilt0.Location = New System.Drawing.Point(0, 0)
        Me.lblSpilt0.Name = "lblSpilt0"
        Me.lblSpilt0.Size = New System.Drawing.Size(8, 24)
        Me.lblSpilt0.TabIndex = 11
        Me.lblSpilt0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmJobRequestList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(992, 566)
        Me.Controls.Add(Me.pnStatus)
        Me.Name = "frmJobRequestList"
        Me.ShowIcon = True
        Me.Text = "프로그램 요청사항"
        Me.Controls.SetChildIndex(Me.pnlContents, 0)
        Me.Controls.SetChildIndex(Me.pnTopButton, 0)
        Me.Controls.SetChildIndex(Me.pnlSearch, 0)
        Me.Controls.SetChildIndex(Me.pnStatus, 0)
        Me.pnlContents.ResumeLayout(False)
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.pnStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboJobStatus As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDate As RaltaRix.PriviNixDateTermPicker
    Friend WithEvents btnComplite As System.Windows.Forms.Button
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lvList As RaltaRix.VistaList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pnStatus As System.Windows.Forms.Panel
    Friend WithEvents lblText5 As System.Windows.Forms.Label
    Friend WithEvents lblText4 As System.Windows.Forms.Label
    Friend WithEvents lblText3 As System.Windows.Forms.Label
    Friend WithEvents lblText2 As System.Windows.Forms.Label
    Friend WithEvents lblText1 As System.Windows.Forms.Label
    Friend WithEvents lblSpilt0 As System.Windows.Forms.Label
    Public WithEvents imgList2_18 As System.Windows.Forms.ImageList
End Class
