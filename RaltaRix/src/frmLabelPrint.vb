''' <summary>
''' Lets the user pick a label sheet layout (a saved custom one or a fixed preset) and works out how
''' many labels fit across and down an A4 sheet. It draws a numbered preview grid, saves the choice
''' to settings on OK, and exposes the values as read-only properties. Load fills the combo, sets
''' blnFormLoadComplete and selects the saved index. That selection's handler copies the preset into
''' the six input boxes and rebuilds the preview once. The flag gates every count and preview
''' update, so nothing is drawn before the combo exists or while a preset is half copied in.
''' </summary>
Public Class frmLabelPrint
    Friend dtDataTable As New DataTable
    ''' <summary>
    ''' Stays False until the combo is filled in Load, and is cleared briefly by the selection
    ''' handler while it fills the boxes.
    ''' </summary>
    Friend blnFormLoadComplete As Boolean = False
    Friend intIdx As Integer = 0
    Friend blnInsert As Boolean = True

    Dim dsFormSize As New DataSet("FormConfig")
    Dim XmlFileName As String = Application.StartupPath & "\XML\FormSize.xml"

    Private Sub fnUpdatePreView()
        If blnFormLoadComplete = False Then Exit Sub

        ' A failed count returns before the clearing loop, so the labels from the last good layout
        ' stay on the panel.
        If fnCalculateCount() = False Then Exit Sub

        Dim i, j, k As Integer
        Try
            ' Disposes from the last index down, which also removes each label from the panel, so
            ' the indices still to be removed stay valid and no old label keeps its handle.
            For i = pnPreview.Controls.Count - 1 To 0 Step -1
                pnPreview.Controls(i).Dispose()
            Next
            ' Rows run on j and columns on k, so the labels are laid out one full row at a time.
            For j = 0 To (txtCountHeight.fnMoneyValue - 1)
                For k = 0 To (txtCountWidth.fnMoneyValue - 1)
                    Dim lb As New Label
                    pnPreview.Controls.Add(lb)

                    With lb
                        .AutoSize = False
                        ' Labels are numbered row-major from 1. With 5 across, row j=1 and column
                        ' k=2 gives 1*5+2+1 = 8.
                        .Text = (j * txtCountWidth.fnMoneyValue) + (k) + 1
                        .TextAlign = ContentAlignment.MiddleCenter
                        .BorderStyle = BorderStyle.FixedSingle
                        .Size = New Size(txtSizeWidth.fnMoneyValue, txtSizeHeight.fnMoneyValue)
                        ' The sheet values are used directly as pixel positions. With X 20, width
                        ' 32 and gap 3, column k=2 starts at 20+(32+3)*2 = 90.
                        .Location = New Point(txtLocationX.fnMoneyValue + ((txtSizeWidth.fnMoneyValue + txtGapWidth.fnMoneyValue) * k), txtLocationY.fnMoneyValue + ((txtSizeHeight.fnMoneyValue + txtGapHeight.fnMoneyValue) * j))
                    End With
                Next
            Next
        Catch gex As Exception

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Counts are taken against the 210x297 mm A4 sheet, whatever size the preview panel is scaled
    ''' to. Example: X 20, width 32, gap 3 gives Int((210-20)/35) = 5 across. Y 17, height 8, gap 3
    ''' gives Int((297-17-10)/11) = 24 down, for 120 in all. A failed count leaves the total at 0.
    ''' </summary>
    Private Function fnCalculateCount() As Boolean
        If blnFormLoadComplete = False Then Return False
        ' btnOK reads this total, so resetting it first lets any early return below block saving
        ' the layout.
        txtCountAll.fnSetMoneyValue = 0
        '가로 세로값에서 하나라도 0이면 리턴
        If txtSizeWidth.fnMoneyValue = 0 Or txtSizeHeight.fnMoneyValue = 0 Then Return False

        '가로수량 계산
        txtCountWidth.fnSetMoneyValue = Int((210 - txtLocationX.fnMoneyValue) / (txtSizeWidth.fnMoneyValue + txtGapWidth.fnMoneyValue))
        ' A negative result, which happens when X is past 210, is stored as 0 rather than left
        ' negative.
        If txtCountWidth.fnMoneyValue <= 0 Then
            txtCountWidth.fnSetMoneyValue = 0
            Return False
        End If
        '세로수량계산
        txtCountHeight.fnSetMoneyValue = Int((297 - txtLocationY.fnMoneyValue - 10) / (txtSizeHeight.fnMoneyValue + txtGapHeight.fnMoneyValue))
        If txtCountHeight.fnMoneyValue <= 0 Then
            txtCountHeight.fnSetMoneyValue = 0
            Return False
        End If
        '전체수량계산
        txtCountAll.fnSetMoneyValue = txtCountHeight.fnMoneyValue * txtCountWidth.fnMoneyValue
        Return True
    End Function

    ''' <summary>
    ''' Item order is fixed, and SET_LabelPrint_Index refers to it, so 사용자정의 must stay at index 0.
    ''' The saved string holds X, Y, width, height, gap width and gap height in that order.
    ''' </summary>
    Private Sub fnSetComboLabel(ByVal cboTarget As ComboBox)

        Try
            '사용자설정 
            Dim strLabelPrintString As String = My.Settings.SET_LablePrint_String
            ' More than five fields means at least six. Any extra fields are ignored.
            If strLabelPrintString.Split(",").Length > 5 Then
                cboTarget.Items.Add(New MyCode("사용자정의", CType(strLabelPrintString.Split(",")(0), Single), CType(strLabelPrintString.Split(",")(1), Single), CType(strLabelPrintString.Split(",")(2), Single), CType(strLabelPrintString.Split(",")(3), Single), CType(strLabelPrintString.Split(",")(4), Single), CType(strLabelPrintString.Split(",")(5), Single)))
            Else
                ' With no usable saved string, the custom entry starts with the same values as the
                ' V3430 preset.
                cboTarget.Items.Add(New MyCode("사용자정의", 20.0F, 17.0F, 32.0F, 8.0F, 3.0F, 3.0F))
            End If
            strLabelPrintString = Nothing
            '애니라벨 V3430
            cboTarget.Items.Add(New MyCode("애니라벨 V3430", 20.0F, 17.0F, 32.0F, 8.0F, 3.0F, 3.0F))
            cboTarget.Items.Add(New MyCode("아이라벨 427", 5.0F, 8.8F, 98.8F, 40.0F, 2.4F, 0.0F))
            cboTarget.Items.Add(New MyCode("아이라벨 429", 5.0F, 14.0F, 99.8F, 29.89F, 0.4F, 0.0F))

        Catch ex As Exception

        Finally

        End Try

    End Sub

    Private Sub frmLabelPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        fnSetComboLabel(cboLabel)
        ' This must be set before the selection below; otherwise the selection handler exits
        ' without filling the boxes or drawing the preview.
        blnFormLoadComplete = True
        cboLabel.SelectedIndex = My.Settings.SET_LabelPrint_Index
        ' Saved custom values are applied after the selection, and only when 사용자정의 is the one
        ' chosen, as btnOK stores them only for it.
        If cboLabel.Text = "사용자정의" AndAlso My.Settings.SET_LablePrint_String.Split(",").Length > 5 Then
            ' The flag is True here, so each of the six setters fires TextChanged and rebuilds the
            ' preview in turn.
            Dim strTarget As String = My.Settings.SET_LablePrint_String
            txtLocationX.fnSetMoneyValue = strTarget.Split(",")(0)
            txtLocationY.fnSetMoneyValue = strTarget.Split(",")(1)
            txtSizeWidth.fnSetMoneyValue = strTarget.Split(",")(2)
            txtSizeHeight.fnSetMoneyValue = strTarget.Split(",")(3)
            txtGapWidth.fnSetMoneyValue = strTarget.Split(",")(4)
            txtGapHeight.fnSetMoneyValue = strTarget.Split(",")(5)
            strTarget = Nothing
        End If
    End Sub

    Private Sub cboLabel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLabel.SelectedIndexChanged
        If blnFormLoadComplete = False Then Exit Sub

        ' Clearing the flag makes the six TextChanged events below skip the rebuild. Otherwise
        ' counts would be taken from a mix of old and new values, and the grid would be rebuilt
        ' six times.
        blnFormLoadComplete = False

        txtLocationX.fnSetMoneyValue = (MyCode.fnCtype(cboLabel)(0))
        txtLocationY.fnSetMoneyValue = (MyCode.fnCtype(cboLabel)(1))
        txtSizeWidth.fnSetMoneyValue = (MyCode.fnCtype(cboLabel)(2))
        txtSizeHeight.fnSetMoneyValue = (MyCode.fnCtype(cboLabel)(3))
        txtGapWidth.fnSetMoneyValue = (MyCode.fnCtype(cboLabel)(4))
        txtGapHeight.fnSetMoneyValue = (MyCode.fnCtype(cboLabel)(5))

        blnFormLoadComplete = True
        fnUpdatePreView()

    End Sub

    ''' <summary>
    ''' Only the six layout inputs redraw the preview. The count boxes are written by
    ''' fnCalculateCount and are not hooked here.
    ''' </summary>
    Private Sub txtLocationX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocationY.TextChanged, txtLocationX.TextChanged, txtSizeWidth.TextChanged, txtSizeHeight.TextChanged, txtGapWidth.TextChanged, txtGapHeight.TextChanged
        fnUpdatePreView()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The total is 0 whenever the last count failed, so a layout that fits no label is never
        ' saved.
        If txtCountAll.fnMoneyValue <= 0 Then
            mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "수치를 확인하세요.")
            Exit Sub
        End If

        If cboLabel.Text = "사용자정의" Then
            ' The field order matches the indices read back in Load and fnSetComboLabel.
            My.Settings.SET_LablePrint_String = txtLocationX.fnMoneyValue & "," & txtLocationY.fnMoneyValue & "," & txtSizeWidth.fnMoneyValue & "," & txtSizeHeight.fnMoneyValue & "," & txtGapWidth.fnMoneyValue & "," & txtGapHeight.fnMoneyValue
        End If
        ' The index is saved for any choice, and Load reselects it next time.
        My.Settings.SET_LabelPrint_Index = cboLabel.SelectedIndex
        My.Settings.Save()
        ' Setting DialogResult closes the form when it was opened with ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ReadOnly Property fnGetSizeWidth() As Single
        Get
            Return CType(txtSizeWidth.fnMoneyValue, Single)
        End Get
    End Property

    ReadOnly Property fnGetSizeHeight() As Single
        Get
            Return CType(txtSizeHeight.fnMoneyValue, Single)
        End Get
    End Property

    ReadOnly Property fnGetGapWidth() As Single
        Get
            Return CType(txtGapWidth.fnMoneyValue, Single)
        End Get
    End Property

    ReadOnly Property fnGetGapHeight() As Single
        Get
            Return CType(txtGapHeight.fnMoneyValue, Single)
        End Get
    End Property

    ReadOnly Property fnGetLocationX() As Single
        Get
            Return CType(txtLocationX.fnMoneyValue, Single)
        End Get
    End Property

    ReadOnly Property fnGetLocationY() As Single
        Get
            Return CType(txtLocationY.fnMoneyValue, Single)
        End Get
    End Property

    ''' <summary>
    ''' The counts are whole numbers from Int but are handed out as Single like the other
    ''' measurements.
    ''' </summary>
    ReadOnly Property fnGetCountWidth() As Single
        Get
            Return CType(txtCountWidth.fnMoneyValue, Single)
        End Get
    End Property

    ReadOnly Property fnGetCountHeight() As Single
        Get
            Return CType(txtCountHeight.fnMoneyValue, Single)
        End Get
    End Property

    ''' <summary>
    ''' Turns the 1-based start count typed by the user into a 0-based index, so a start of 1 gives
    ''' 0.
    ''' </summary>
    ReadOnly Property fnGetStrartIndex() As Integer
        Get
            Return CType(txtStartCount.fnMoneyValue - 1, Integer)
        End Get
    End Property

End Class
