''' <summary>
''' Builds a panel of check boxes at run time, one per fnAddCheckBox call, each carrying its MyCode
''' item in Tag. Callers then tick a box by code with fnSetCheck, set every box at once with
''' fnSetInit, or dispose them all with fnSetClear. Check changes and mouse clicks on any box are
''' raised again as this control's own events, with the list as sender.
''' </summary>
<System.ComponentModel.DefaultEventAttribute("evSelectItemChange")> _
Public Class PriviNixCheckList

    Public Event evSelectItemChange(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event evItemrdo_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Sub fnAddCheckBox(ByVal strText As String, ByVal codeItem As MyCode, Optional ByVal intWidth As Integer = 0, Optional ByVal intColorNumber As Integer = -16777216)
        Dim _chk As New System.Windows.Forms.CheckBox
        With _chk
            .Location = New System.Drawing.Point(0, 0)
            .Name = "chk" & codeItem.fnText
            .Size = New System.Drawing.Size(96, 16)
            ' Read before the box is added, so boxes get tab indexes 0, 1, 2 in the order they
            ' were added.
            .TabIndex = pnContents.Controls.Count
            .Tag = codeItem
            .TabStop = True
            .Text = strText
            .UseVisualStyleBackColor = True
            .ForeColor = Color.FromArgb(intColorNumber)
            If intWidth > 0 Then
                .Width = intWidth
            Else
                ' With no width given, the box width comes from lblTemp's width after it takes the
                ' text, plus 20 pixels. For example, a reported width of 60 gives a box 80 wide.
                lblTemp.Text = strText
                intWidth = lblTemp.Width
                .Width = intWidth + 20
            End If

            AddHandler .KeyDown, AddressOf txtPhone_KeyDown
            AddHandler .CheckedChanged, AddressOf rdo_CheckedChanged
            AddHandler .MouseClick, AddressOf rdo_MouseClick
            pnContents.Controls.Add(_chk)
            If pnContents.Controls.Count = 1 Then

            End If
        End With

    End Sub

    Public ReadOnly Property fnGetCheckBoxs() As Control.ControlCollection
        Get
            Return pnContents.Controls
        End Get
    End Property
    Public Sub fnSetInit(ByVal blnCheckTF As Boolean)
        For Each c As CheckBox In pnContents.Controls
            c.Checked = blnCheckTF
        Next
    End Sub
    ''' <summary>
    ''' Ticks the first box whose tag's element 0 equals strCode0 and whose next elements equal
    ''' strCodeEtc in order. Other boxes are left as they are.
    ''' </summary>
    Public Sub fnSetCheck(ByVal strCode0 As String, ByVal ParamArray strCodeEtc() As String)

        Dim blnTure As Boolean = False
        For Each c As CheckBox In pnContents.Controls
            blnTure = False
            If MyCode.fnCtype(c.Tag)(0).ToString = strCode0.ToString Then
                blnTure = True

                For intCode As Integer = 0 To strCodeEtc.Length - 1
                    ' A tag with too few elements cannot match. Extra elements beyond those given
                    ' are not compared, so a tag of A, B, C matches the call ("A", "B").
                    If MyCode.fnCtype(c.Tag).fnCode.Count <= intCode + 1 Then
                        blnTure = False
                        Exit For
                    Else
                        If MyCode.fnCtype(c.Tag)(intCode + 1) <> strCodeEtc(intCode) Then
                            blnTure = False
                            Exit For
                        End If
                    End If
                Next
            End If

            If blnTure Then
                c.Checked = True
                Exit For
            Else

            End If
        Next
    End Sub
    Public Sub fnSetClear()
        ' Disposing a control removes it from its parent's collection, so walking backwards keeps
        ' the remaining indexes valid.
        For intIdx As Integer = pnContents.Controls.Count - 1 To 0 Step -1
            pnContents.Controls(intIdx).Dispose()
        Next
        pnContents.Controls.Clear()
    End Sub
    ''' <summary>
    ''' 取得或設定是否以 Enter 鍵移至下一個控制項。
    ''' </summary>
    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal value As Boolean)
            blnEnterToTabTF = value
        End Set
    End Property

    Private blnEnterToTabTF As Boolean = False
    Private Sub txtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles pnContents.KeyDown

        If blnEnterToTabTF Then
            If e.KeyData = Keys.Return Then
                ' The Tab keystroke moves focus to the next control, and Handled stops the Enter
                ' key itself from being processed.
                SendKeys.Send("{TAB}")
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub rdo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Fires for both checking and unchecking, including changes made by fnSetInit or
        ' fnSetCheck.
        RaiseEvent evSelectItemChange(Me, e)
    End Sub

    Private Sub rdo_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent evItemrdo_MouseClick(Me, e)
    End Sub


End Class
