<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVistaListFilter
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVistaListFilter))
        Me.pnAll = New System.Windows.Forms.Panel
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtKeyword = New RaltaRix.VistaBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lbl = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lvList = New RaltaRix.VistaList
        Me.ch1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.imgList2_18 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnOrderDownToUp = New System.Windows.Forms.Button
        Me.btnInit = New System.Windows.Forms.Button
        Me.btnOrderUpToDown = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.pnAll.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnAll
        '
        Me.pnAll.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnAll.Controls.Add(Me.btnSearch)
        Me.pnAll.Controls.Add(Me.txtKeyword)
        Me.pnAll.Controls.Add(Me.Panel3)
        Me.pnAll.Controls.Add(Me.btnCancel)
        Me.pnAll.Controls.Add(Me.btnOK)
        Me.pnAll.Controls.Add(Me.lvList)
        Me.pnAll.Controls.Add(Me.btnOrderDownToUp)
        Me.pnAll.Controls.Add(Me.btnInit)
        Me.pnAll.Controls.Add(Me.btnOrderUpToDown)
        Me.pnAll.Controls.Add(Me.PictureBox2)
        Me.pnAll.Location = New System.Drawing.Point(1, 1)
        Me.pnAll.Name = "pnAll"
        Me.pnAll.Size = New System.Drawing.Size(238, 498)
        Me.pnAll.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.White
        Me.btnSearch.FlatAppearance.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSearch.Image = CType(resources.GetObject("btnSearch.Image"), System.Drawing.Image)
        Me.btnSearch.Location = New System.Drawing.Point(192, 91)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(40, 21)
        Me.btnSearch.TabIndex = 183
        Me.btnSearch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSearch.UseVisualStyleBackColor = False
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
        Me.txtKeyword.Location = New System.Drawing.Point(6, 91)
        Me.txtKeyword.MaxLength = 100
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(186, 21)
        Me.txtKeyword.TabIndex = 149
        Me.txtKeyword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Controls.Add(Me.lbl)
        Me.Panel3.Location = New System.Drawing.Point(0, 487)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(238, 11)
        Me.Panel3.TabIndex = 148
        '
        'lbl
        '
        Me.lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl.BackColor = System.Drawing.Color.Transparent
        Me.lbl.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.lbl.Image = CType(resources.GetObject("lbl.Image"), System.Drawing.Image)
        Me.lbl.Location = New System.Drawing.Point(226, 0)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(12, 11)
        Me.lbl.TabIndex = 20
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(146, 460)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "취소"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(50, 460)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 24)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "확인"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lvList
        '
        Me.lvList.AllowColumnReorder = True
        Me.lvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvList.CheckBoxes = True
        Me.lvList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ch1, Me.ColumnHeader1})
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
        Me.lvList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvList.HideSelection = False
        Me.lvList.Location = New System.Drawing.Point(4, 116)
        Me.lvList.Name = "lvList"
        Me.lvList.Size = New System.Drawing.Size(230, 340)
        Me.lvList.SmallImageList = Me.imgList2_18
        Me.lvList.TabIndex = 2
        Me.lvList.UseCompatibleStateImageBehavior = False
        Me.lvList.View = System.Windows.Forms.View.Details
        '
        'ch1
        '
        Me.ch1.Text = "가"
        Me.ch1.Width = 200
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader1.Width = 50
        '
        'imgList2_18
        '
        Me.imgList2_18.ImageStream = CType(resources.GetObject("imgList2_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList2_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList2_18.Images.SetKeyName(0, "Icon2_18_00.png")
        '
        'btnOrderDownToUp
        '
        Me.btnOrderDownToUp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrderDownToUp.Image = CType(resources.GetObject("btnOrderDownToUp.Image"), System.Drawing.Image)
        Me.btnOrderDownToUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderDownToUp.Location = New System.Drawing.Point(4, 4)
        Me.btnOrderDownToUp.Name = "btnOrderDownToUp"
        Me.btnOrderDownToUp.Size = New System.Drawing.Size(230, 24)
        Me.btnOrderDownToUp.TabIndex = 0
        Me.btnOrderDownToUp.Text = "     오름차순 정렬"
        Me.btnOrderDownToUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderDownToUp.UseVisualStyleBackColor = True
        '
        'btnInit
        '
        Me.btnInit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInit.Enabled = False
        Me.btnInit.Image = CType(resources.GetObject("btnInit.Image"), System.Drawing.Image)
        Me.btnInit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInit.Location = New System.Drawing.Point(4, 64)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(230, 24)
        Me.btnInit.TabIndex = 1
        Me.btnInit.Text = "     필터 해제"
        Me.btnInit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'btnOrderUpToDown
        '
        Me.btnOrderUpToDown.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrderUpToDown.Image = CType(resources.GetObject("btnOrderUpToDown.Image"), System.Drawing.Image)
        Me.btnOrderUpToDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderUpToDown.Location = New System.Drawing.Point(4, 30)
        Me.btnOrderUpToDown.Name = "btnOrderUpToDown"
        Me.btnOrderUpToDown.Size = New System.Drawing.Size(230, 24)
        Me.btnOrderUpToDown.TabIndex = 1
        Me.btnOrderUpToDown.Text = "     내림차순 정렬"
        Me.btnOrderUpToDown.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrderUpToDown.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 56)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(238, 8)
        Me.PictureBox2.TabIndex = 147
        Me.PictureBox2.TabStop = False
        '
        'frmVistaListFilter
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(240, 500)
        Me.Controls.Add(Me.pnAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MinimumSize = New System.Drawing.Size(200, 300)
        Me.Name = "frmVistaListFilter"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmVistaListFilter"
        Me.pnAll.ResumeLayout(False)
        Me.pnAll.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnAll As System.Windows.Forms.Panel
    Friend WithEvents btnOrderDownToUp As System.Windows.Forms.Button
    Friend WithEvents btnOrderUpToDown As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lvList As RaltaRix.VistaList
    Friend WithEvents ch1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Public WithEvents imgList2_18 As System.Windows.Forms.ImageList
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtKeyword As RaltaRix.VistaBox
    Public WithEvents btnSearch As System.Windows.Forms.Button
End Class
