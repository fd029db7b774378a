<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm0AllControl
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As VistaBox
    Friend WithEvents lvList As VistaList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents VistaBox1 As VistaBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnSearchMini As PriviNixButtonMini
    Friend WithEvents btnPrev As PriviNixButtonMini
    Friend WithEvents btnNext As PriviNixButtonMini
    Friend WithEvents btnToday As PriviNixButtonMini
    Friend WithEvents btnChange As PriviNixButtonMini
    Friend WithEvents btnMiniDelete As PriviNixButtonMini
    Friend WithEvents btnMap As PriviNixButtonMini
    Friend WithEvents btnMoney10 As PriviNixButtonMini
    Friend WithEvents btnMoney1 As PriviNixButtonMini
    Friend WithEvents btnMoney1000 As PriviNixButtonMini
    Friend WithEvents btnMiniModify As PriviNixButtonMini
    Friend WithEvents btnPhoto As PriviNixButtonMini
    Friend WithEvents btnDiscount As PriviNixButtonMini
    Friend WithEvents btnViewTermWeek As PriviNixButtonMini
    Friend WithEvents btnViewOneMonth As PriviNixButtonMini
    Friend WithEvents btnOKmini As PriviNixButtonMini
    Friend WithEvents btnMiniAdd As PriviNixButtonMini
    Friend WithEvents btnAll As PriviNixButtonMini
    Friend WithEvents btnOpen As PriviNixButtonMini
    Friend WithEvents btnClose As PriviNixButtonMini
    Friend WithEvents btnViewTermTF As PriviNixButtonMini
    Friend WithEvents btnViewTermMonth As PriviNixButtonMini
    Friend WithEvents btnOption As PriviNixButtonMini
    Friend WithEvents lblPasswordLevel As PriviNixPasswordLevel
    Friend WithEvents txtJumin As PriviNixJumin
    Friend WithEvents txtEmail As PriviNixEmailValue
    Friend WithEvents PriviNixDateTermPicker1 As PriviNixDateTermPicker
    Friend WithEvents PriviNixColorSelecter1 As PriviNixColorSelecter
    Friend WithEvents txtPhone As PriviNixPhoneValue
    Friend WithEvents txtMobile As PriviNixPhoneValue
    Friend WithEvents pnMain As System.Windows.Forms.Panel
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents PriviNixDateTermPicker2 As PriviNixDateTermPicker
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents VistaBox2 As VistaBox
    Friend WithEvents chkT As System.Windows.Forms.CheckBox
    Friend WithEvents chkF As System.Windows.Forms.CheckBox
    Friend WithEvents btnZip As PriviNixButtonMini
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtZip As VistaBox
    Friend WithEvents txtAddress2 As VistaBox
    Friend WithEvents txtAddress1 As VistaBox
    Friend WithEvents rdoUserDiv_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUserDiv_1 As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnMain_Right As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnMain_Left As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnAdd2 As System.Windows.Forms.Button
    Friend WithEvents btnModify2 As System.Windows.Forms.Button
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents MemberIdx As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemberName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnInitGrid As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoUseTF As System.Windows.Forms.Panel
    Friend WithEvents rdoUseTF_TRUE As System.Windows.Forms.RadioButton
    Friend WithEvents rdoUseTF_FALSE As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblRoundupText As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdoUserDiv As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents pnStatus As System.Windows.Forms.Panel
    Friend WithEvents lblText5 As System.Windows.Forms.Label
    Friend WithEvents lblText4 As System.Windows.Forms.Label
    Friend WithEvents lblText3 As System.Windows.Forms.Label
    Friend WithEvents lblText2 As System.Windows.Forms.Label
    Friend WithEvents lblText1 As System.Windows.Forms.Label
    Friend WithEvents lblSpilt0 As System.Windows.Forms.Label
    Friend WithEvents imgList8_18 As System.Windows.Forms.ImageList
    Friend WithEvents imgList2_18 As System.Windows.Forms.ImageList
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pnlSearch As System.Windows.Forms.Panel
    Friend WithEvents lblStanderd As System.Windows.Forms.Label
    Friend WithEvents txtKeyword As VistaBox
    Friend WithEvents PriviNixButtonMini1 As PriviNixButtonMini
    Friend WithEvents lblTopLine2 As System.Windows.Forms.Label
    Friend WithEvents lblTopLine1 As System.Windows.Forms.Label
    Friend WithEvents rdoUserDiv_3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents btnSendSms As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnFileDown As System.Windows.Forms.Button
    Friend WithEvents btnSample As System.Windows.Forms.Button
    Friend WithEvents btnPreView As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents btnGroupDownDown As System.Windows.Forms.Button
    Friend WithEvents btnGroupDownUP As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents imgList18_18 As System.Windows.Forms.ImageList
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents btnJob As System.Windows.Forms.Button
    Friend WithEvents btnCfg As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PriviNixColorSelecter22 As PriviNixColorSelecter2
    Friend WithEvents PriviNixColorSelecter21 As PriviNixColorSelecter2
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents rdoSendWeek As System.Windows.Forms.Panel
    Friend WithEvents rdoSendWeek_6 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSendWeek_5 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSendWeek_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSendWeek_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSendWeek_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSendWeek_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoSendWeek_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents dgvList As VistaGrid
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents PriviNixButtonBig1 As PriviNixButtonBig
    Friend WithEvents btnPay As System.Windows.Forms.Button
    Friend WithEvents VistaGrid1 As VistaGrid
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlButton As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents UcSmsCallBackCombo1 As ucSmsCallBackCombo
    Friend WithEvents Label26 As System.Windows.Forms.Label
End Class
