<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VistaGrid
    Inherits System.Windows.Forms.DataGridView

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PopMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemTop = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemLine1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemLine2 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PopMenu.SuspendLayout()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PopMenu
        '
        Me.PopMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemTop, Me.MenuItemLine1, Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItemLine2, Me.MenuItem4})
        Me.PopMenu.Name = "PopMenu"
        Me.PopMenu.Size = New System.Drawing.Size(278, 148)
        '
        'MenuItemTop
        '
        Me.MenuItemTop.Name = "MenuItemTop"
        Me.MenuItemTop.Size = New System.Drawing.Size(277, 22)
        Me.MenuItemTop.Text = "전체: 1,000,000건, 선택: 1,000,000건"
        '
        'MenuItemLine1
        '
        Me.MenuItemLine1.Name = "MenuItemLine1"
        Me.MenuItemLine1.Size = New System.Drawing.Size(274, 6)
        '
        'MenuItem1
        '
        Me.MenuItem1.Name = "MenuItem1"
        Me.MenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem1.Text = "전체 선택"
        '
        'MenuItem2
        '
        Me.MenuItem2.Name = "MenuItem2"
        Me.MenuItem2.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem2.Text = "선택 해제"
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = "MenuItem3"
        Me.MenuItem3.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem3.Text = "선택 반전"
        '
        'MenuItemLine2
        '
        Me.MenuItemLine2.Name = "MenuItemLine2"
        Me.MenuItemLine2.Size = New System.Drawing.Size(274, 6)
        '
        'MenuItem4
        '
        Me.MenuItem4.Name = "MenuItem4"
        Me.MenuItem4.Size = New System.Drawing.Size(277, 22)
        Me.MenuItem4.Text = "숨기기"
        '
        'dgvList
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        Me.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.AutoGenerateColumns = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ContextMenuStrip = Me.PopMenu
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DefaultCellStyle = DataGridViewCellStyle3
        Me.Name = "dgvList"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.RowTemplate.Height = 23
        Me.PopMenu.ResumeLayout(False)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("전체 선택")
    Friend WithEvents MenuItem2 As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("선택 해제")
    Friend WithEvents MenuItem3 As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("선택 반전")
    Friend WithEvents MenuItem4 As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("숨기기")
    Friend WithEvents PopMenu As System.Windows.Forms.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItemTop As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("전체: 1,000,000건, 선택: 1,000,000건")
    Friend WithEvents MenuItemLine1 As System.Windows.Forms.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItemLine2 As System.Windows.Forms.ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
