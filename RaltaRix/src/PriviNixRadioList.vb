' A user control that shows a variable set of radio buttons in a panel, each carrying a MyCode
' object in its Tag. Callers add options with fnAddRadio, then read the checked option's code or
' text, check one by its codes with fnSetCode, or remove every option with fnSetClear. Each added
' button is wired to shared handlers: one raises evSelectItemChange when a button becomes checked,
' one raises evItemrdo_MouseClick when a checked button is clicked, and one turns Enter into Tab
' while blnEnterToTabTF is set.
Imports System.ComponentModel
<DefaultEvent("evSelectItemChange")> _
Public Class PriviNixRadioList

    Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub


    Private blnEnterToTabTF As Boolean = False

    Public Event evSelectItemChange(ByVal sender As Object, ByVal e As EventArgs)
    Public Event evItemrdo_MouseClick(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' With no width given, the text is put into lblTemp and the width that label then reports,
    ''' plus 20, is used. The default colour &amp;HFF000000 is opaque black in ARGB.
    ''' </summary>
    Public Sub fnAddRadio(ByVal strText As String, ByVal codeItem As MyCode, Optional ByVal intWidth As Integer = 0, _
                          Optional ByVal intColorNumber As Integer = &HFF000000)
        Dim mRdo As New RadioButton
        With mRdo
            .Location = New System.Drawing.Point(0, 0)
            .Name = "rdo" & codeItem.fnText
            .Size = New System.Drawing.Size(96, 16)
            ' The count is taken before the add, so options get tab indexes 0, 1, 2 in the order
            ' they are added.
            .TabIndex = Me.pnContents.Controls.Count
            .Tag = codeItem
            .TabStop = True
            .Text = strText
            .UseVisualStyleBackColor = True
            .ForeColor = System.Drawing.Color.FromArgb(intColorNumber)
            If intWidth > 0 Then
                .Width = intWidth
            Else
                Me.lblTemp.Text = strText
                intWidth = Me.lblTemp.Width
                .Width = intWidth + 20
            End If

            AddHandler .KeyDown, AddressOf txtPhone_KeyDown

            AddHandler .CheckedChanged, AddressOf rdo_CheckedChanged

            AddHandler .MouseClick, AddressOf rdo_MouseClick


            Me.pnContents.Controls.Add(mRdo)

        End With

        If Me.pnContents.Controls.Count = 1 Then
        End If

    End Sub

    ''' <summary>
    ''' Every control in the panel is cast to RadioButton, so the panel is expected to hold only
    ''' radio buttons. Returns Nothing when no option is checked.
    ''' </summary>
    Public ReadOnly Property fnGetCode() As MyCode
        Get
            Dim mRdo As RadioButton
            Dim code As MyCode = Nothing
            For Each mRdo In Me.pnContents.Controls
                If mRdo.Checked Then
                    code = CType(mRdo.Tag, MyCode)
                    Exit For
                End If
            Next
            Return code
        End Get
    End Property
    ''' <summary>
    ''' Returns an empty string when no option is checked.
    ''' </summary>
    Public ReadOnly Property fnGetText() As String
        Get
            Dim mRdo As RadioButton
            Dim str As String = ""
            For Each mRdo In Me.pnContents.Controls
                If mRdo.Checked Then
                    str = mRdo.Text
                    Exit For
                End If
            Next
            Return str
        End Get
    End Property

    Public ReadOnly Property fnGetPanel() As Panel
        Get
            Return Me.pnContents
        End Get
    End Property

    ''' <summary>
    ''' Every option is unchecked first, so nothing stays checked when no option matches. An
    ''' option's codes may run longer than those passed: with option codes ("A","1","x"),
    ''' fnSetCode("A","1") matches, but fnSetCode("A","1","x","y") fails at i = 2 because the count
    ''' 3 is &lt;= 3. Only the first matching option is checked.
    ''' </summary>
    Public Sub fnSetCode(ByVal strCode0 As String, ByVal ParamArray strCodeEtc() As String)
        Dim mRdo As RadioButton
        Dim parmCodeTRUE As Boolean = False
        For Each mRdo In Me.pnContents.Controls
            mRdo.Checked = False
        Next

        For Each mRdo In Me.pnContents.Controls
            parmCodeTRUE = False
            If MyCode.fnCtype(mRdo.Tag).fnCode(0).ToString = strCode0.ToString Then
                parmCodeTRUE = True
                For i As Integer = 0 To strCodeEtc.Length - 1
                    ' An option with fewer codes than were passed does not match.
                    If MyCode.fnCtype(mRdo.Tag).fnCode.Count <= i + 1 Then
                        parmCodeTRUE = False
                        Exit For
                    ElseIf MyCode.fnCtype(mRdo.Tag).fnCode(i + 1) <> strCodeEtc(i) Then
                        parmCodeTRUE = False
                        Exit For
                    End If
                Next
            End If
            If parmCodeTRUE = True Then
                mRdo.Checked = True
                Exit For
            End If
        Next

    End Sub

    Public Sub fnSetClear()
        ' Disposing a child removes it from Controls, so the loop runs backwards to avoid skipping
        ' items.
        For idx As Integer = Me.pnContents.Controls.Count - 1 To 0 Step -1
            Me.pnContents.Controls(idx).Dispose()
        Next
        Me.pnContents.Controls.Clear()
    End Sub

    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return Me.blnEnterToTabTF
        End Get
        Set(ByVal value As Boolean)
            Me.blnEnterToTabTF = value
        End Set
    End Property

    ''' <summary>
    ''' KeyData equals Keys.Enter only when no modifier is held. Setting Handled keeps the Enter
    ''' from being processed further after the Tab is sent.
    ''' </summary>
    Private Sub txtPhone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles pnContents.KeyDown

        If Me.blnEnterToTabTF = False Then Exit Sub


        If e.KeyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If

    End Sub

    Private Sub rdo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The button losing its check also fires CheckedChanged, so this test yields one event per
        ' selection and none while fnSetCode unchecks every option.
        If CType(sender, System.Windows.Forms.RadioButton).Checked Then
            RaiseEvent evSelectItemChange(Me, e)
        End If
    End Sub

    Private Sub rdo_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender, System.Windows.Forms.RadioButton).Checked Then
            RaiseEvent evItemrdo_MouseClick(Me, e)
        End If
    End Sub


End Class
