<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm0ParentsMdiChild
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm0ParentsMdiChild))
        Me.pnlContents = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.pnTopButton = New System.Windows.Forms.Panel()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlSearch = New System.Windows.Forms.Panel()
        Me.lblTopLine2 = New System.Windows.Forms.Label()
        Me.lblTopLine1 = New System.Windows.Forms.Label()
        Me.txtKeyword = New RaltaRix.VistaBox()
        Me.btnSearch = New RaltaRix.PriviNixButtonMini()
        Me.pnTopButton.SuspendLayout()
        Me.pnlSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlContents
        '
        Me.pnlContents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlContents.Location = New System.Drawing.Point(8, 96)
        Me.pnlContents.Name = "pnlContents"
        Me.pnlContents.Size = New System.Drawing.Size(872, 496)
        Me.pnlContents.TabIndex = 4
        '
        'imgList
        '
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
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
        Me.pnTopButton.BackColor = System.Drawing.Color.White
        Me.pnTopButton.Controls.Add(Me.btnRefresh)
        Me.pnTopButton.Controls.Add(Me.btnExcel)
        Me.pnTopButton.Controls.Add(Me.btnPrint)
        Me.pnTopButton.Controls.Add(Me.btnClose)
        Me.pnTopButton.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTopButton.Location = New System.Drawing.Point(0, 0)
        Me.pnTopButton.Name = "pnTopButton"
        Me.pnTopButton.Size = New System.Drawing.Size(888, 48)
        Me.pnTopButton.TabIndex = 5
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btnRefresh.Location = New System.Drawing.Point(8, 8)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(64, 32)
        Me.btnRefresh.TabIndex = 0
        Me.btnRefresh.Text = "새로고침"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnExcel.Location = New System.Drawing.Point(152, 8)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(64, 32)
        Me.btnExcel.TabIndex = 2
        Me.btnExcel.Text = "엑셀저장"
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnPrint.Location = New System.Drawing.Point(80, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(64, 32)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "출력"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(224, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(64, 32)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "창 닫기"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'pnlSearch
        '
        Me.pnlSearch.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.pnlSearch.Controls.Add(Me.lblTopLine2)
        Me.pnlSearch.Controls.Add(Me.lblTopLine1)
        Me.pnlSearch.Controls.Add(Me.txtKeyword)
        Me.pnlSearch.Controls.Add(Me.btnSearch)
        Me.pnlSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSearch.Location = New System.Drawing.Point(0, 48)
        Me.pnlSearch.Name = "pnlSearch"
        Me.pnlSearch.Size = New System.Drawing.Size(888, 40)
        Me.pnlSearch.TabIndex = 6
        '
        'lblTopLine2
        '
        Me.lblTopLine2.BackColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(165, Byte), Integer))
        Me.lblTopLine2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTopLine2.Location = New System.Drawing.Point(0, 39)
        Me.lblTopLine2.Name = "lblTopLine2"
        Me.lblTopLine2.Size = New System.Drawing.Size(888, 1)
        Me.lblTopLine2.TabIndex = 25
        Me.lblTopLine2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTopLine1
        '
        Me.lblTopLine1.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.lblTopLine1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTopLine1.Location = New System.Drawing.Point(0, 0)
        Me.lblTopLine1.Name = "lblTopLine1"
        Me.lblTopLine1.Size = New System.Drawing.Size(888, 1)
        Me.lblTopLine1.TabIndex = 24
        Me.lblTopLine1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.txtKeyword.Location = New System.Drawing.Point(696, 8)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(129, 21)
        Me.txtKeyword.TabIndex = 15
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnSearch.BackgroundImage = CType(resources.GetObject("btnSearch.BackgroundImage"), System.Drawing.Image)
        Me.btnSearch.ButtonEnabled = True
        Me.btnSearch.ButtonType = RaltaRix.PriviNixButtonMini.ButonTypeImage.TypeSearch
        Me.btnSearch.ButtonType2 = RaltaRix.PriviNixButtonMini.ButonTypeText.TypeSearch
        Me.btnSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSearch.Location = New System.Drawing.Point(824, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(40, 21)
        Me.btnSearch.TabIndex = 2
        '
        'frm0ParentsMdiChild
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(888, 600)
        Me.Controls.Add(Me.pnlSearch)
        Me.Controls.Add(Me.pnTopButton)
        Me.Controls.Add(Me.pnlContents)
        Me.MinimumSize = New System.Drawing.Size(798, 600)
        Me.Name = "frm0ParentsMdiChild"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm0ParentsMdiChild"
        Me.pnTopButton.ResumeLayout(False)
        Me.pnlSearch.ResumeLayout(False)
        Me.pnlSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pnlContents As System.Windows.Forms.Panel
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents imgList As System.Windows.Forms.ImageList
    Public WithEvents pnTopButton As System.Windows.Forms.Panel
    Public WithEvents btnRefresh As System.Windows.Forms.Button
    Public WithEvents btnExcel As System.Windows.Forms.Button
    Public WithEvents btnPrint As System.Windows.Forms.Button
    Public WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents pnlSearch As System.Windows.Forms.Panel
    Public WithEvents txtKeyword As RaltaRix.VistaBox
    Public WithEvents btnSearch As RaltaRix.PriviNixButtonMini
    Public WithEvents lblTopLine1 As System.Windows.Forms.Label
    Public WithEvents lblTopLine2 As System.Windows.Forms.Label
End Class
