''' <summary>
''' Wraps a resident registration number text box together with a name text box, an optional sex
''' combo box and a lookup button. The setters normalise input into six digits, a dash and the
''' remaining digits. The getters strip or reinsert that dash, derive birth date, age and sex from
''' the first six digits and the seventh digit, and validate the number. Clicking the button sends
''' the name and number to a remote service through DataSet.ReadXml; on success it sets the
''' valid-name flag and locks the inputs. Leaving the number box reformats it, and Enter raises
''' evKeyEnter.
''' </summary>
<System.ComponentModel.DefaultEvent("evKeyEnter")> Public Class PriviNixJumin
  Inherits System.Windows.Forms.UserControl
  ' 사용자 정의 이벤트
  Public Event KeyPress As EventHandler

	''' <summary>
	''' Raised only when the typed character is carriage return, with this control as sender, after
	''' KeyPress has already fired.
	''' </summary>
	Public Event evKeyEnter As evKeyEnterEventHandler
	' 이벤트 델리게이트 선언
	Public Delegate Sub evKeyEnterEventHandler(ByVal sender As Object, ByVal e As EventArgs)

	''' <summary>
	''' When false, the lookup button is hidden and disabled, and the name counts as valid without a
	''' lookup.
	''' </summary>
	Private blnRealNameCheckTF As Boolean = True
	''' <summary>
	''' Becomes true only after a successful lookup or when the check is turned off; no shown code
	''' sets it back to false.
	''' </summary>
	Private blnValidRealNameTF As Boolean = False
	Private blnJuminPasswordModeTF As Boolean = False
	''' <summary>
	''' Starts as male and keeps its last value whenever the seventh digit is missing or is not 1 to
	''' 4.
	''' </summary>
	Private blnMaleTF As Boolean = True
	Private blnEnterToTabTF As Boolean = False


#Region " 사용자 정의 속성 "
	Public Property fnSetEnterToTabTF() As Boolean
		Get
			Return blnEnterToTabTF
		End Get
		Set(ByVal value As Boolean)
			blnEnterToTabTF = value
			' The same setting is pushed down to the inner number box, which must expose its own
			' fnSetEnterToTabTF.
			txtJumin.fnSetEnterToTabTF = blnEnterToTabTF
		End Set
	End Property

	''' <summary>
	''' The host may swap in its own name box; the lookup handler reads and clears this box's Text.
	''' </summary>
	Public Property fnSetTextBox() As System.Windows.Forms.TextBox
		Get
			Return NameTextBox
		End Get
		Set(ByVal Value As System.Windows.Forms.TextBox)
			NameTextBox = Value
		End Set
	End Property

	''' <summary>
	''' May stay Nothing; fnSetSexComboItem checks for that before touching it.
	''' </summary>
	Public Property fnSetSexCombo() As System.Windows.Forms.ComboBox
		Get
			Return cboSexCombo
		End Get
		Set(ByVal Value As System.Windows.Forms.ComboBox)
			cboSexCombo = Value
		End Set
	End Property


	Public Property fnSetReadNameCheckTF() As Boolean
		Get
			Return blnRealNameCheckTF
		End Get
		Set(ByVal value As Boolean)
			blnRealNameCheckTF = value
			' Turning the check off marks the name valid at once; turning it back on does not
			' clear that mark.
			If blnRealNameCheckTF = False Then
				blnValidRealNameTF = True
			End If
			btnRealName.Enabled = blnRealNameCheckTF
			btnRealName.Visible = blnRealNameCheckTF
		End Set
	End Property

	Public ReadOnly Property fnGetValidNameTF() As Boolean
		Get
			Return (blnValidRealNameTF)
		End Get
	End Property

	Public Property fnSetPasswordModeTF() As Boolean
		Get
			Return blnJuminPasswordModeTF
		End Get
		Set(ByVal value As Boolean)
			blnJuminPasswordModeTF = value

		End Set
	End Property

	''' <summary>
	''' Besides returning false for an empty or rejected number, this getter moves focus to the
	''' number box; blnValidTF never changes from True.
	''' </summary>
	Public Overloads ReadOnly Property fnGetValidNumberTF() As Boolean
		Get
			Dim blnValidTF As Boolean = True

			If txtJumin.Text.Length = 0 Then
				txtJumin.Focus()
				Return (False)
			End If

			If DF.fnValidJumin(txtJumin.Text) = False Then
				txtJumin.Focus()
				Return (False)
			End If

			Return (blnValidTF)
		End Get
	End Property

  ''' <summary>
  ''' 주민번호 유효성 검사
  ''' </summary>
  ''' <param name="strCheckDiv">유효성 검사 종류 A : 주민번호, B : 주민번호 1자리</param>
  ''' <returns>Boolean</returns>
	Public ReadOnly Property fnValidCheck(ByVal strCheckDiv As String) As Boolean
		Get
			Dim blnValidTF As Boolean = True

			' "A" validates the whole number, "B" only needs the first six digits to form a date
			' IsDate accepts, and any other code shows an error and returns false; each failure
			' shows a message box.
			Select Case strCheckDiv
				Case "A"		'주민번호
					If DF.fnValidJumin(txtJumin.Text) = False Then
						mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "주민등록번호를 확인하세요.")
						txtJumin.Focus()
						Return (False)
					End If

				Case "B"		'주민번호 1자리
					If IsDate(fnGetBirthDate) = False Then
						mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "주민등록번호 앞자리를 확인하세요.")
						txtJumin.Focus()
						Return (False)
					End If

				Case Else
					mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "주민번호 검사 종류 오류.")
					Return (False)
			End Select
			Return (blnValidTF)

		End Get

	End Property

	''' <summary>
	''' Reads as the dashed form from fnGetJuminValue14 and writes through fnSetJuminValue, so
	''' assigned text is normalised the same way.
	''' </summary>
	Public Overrides Property Text() As String
		Get
			Return(fnGetJuminValue14)
		End Get
		Set(ByVal Value As String)
			fnSetJuminValue = Value
		End Set
	End Property

	Public WriteOnly Property fnSetJuminValue() As String
		Set(ByVal strJuminValue As String)
			' Dashes, spaces and underscores are removed so formatted or padded input collapses to
			' digits before the dash is put back after the sixth character; seven or more
			' characters are needed for the dash.
			strJuminValue = strJuminValue.Replace("-", "")
			strJuminValue = strJuminValue.Replace(" ", "")
			strJuminValue = strJuminValue.Replace("_", "")
			txtJumin.Text = ""

			If strJuminValue.Length < 7 Then
				txtJumin.Text = strJuminValue
			Else
				txtJumin.Text = strJuminValue.Substring(0, 6) & "-" & strJuminValue.Substring(6, strJuminValue.Length - 6)
			End If
		End Set
	End Property

	Public WriteOnly Property fnSetJumin1() As String
		Set(ByVal strJumin1 As String)
			' With fewer than seven characters the whole text is replaced by the new front part;
			' otherwise the digits after the sixth are kept as the back part.
			If txtJumin.Text.Length < 7 Then
				txtJumin.Text = strJumin1
			Else
				txtJumin.Text = strJumin1 & "-" & txtJumin.Text.Replace("-", "").Substring(6)
			End If

		End Set
	End Property

	Public WriteOnly Property fnSetJumin2() As String
		Set(ByVal strJumin2 As String)

			If txtJumin.Text.Length < 7 Then
				' A short front part is padded with zeros to six digits, so "12" becomes "120000-"
				' followed by the new back part.
				txtJumin.Text = (txtJumin.Text & "000000").Substring(0, 6) & "-" & strJumin2
			Else
				txtJumin.Text = txtJumin.Text.Substring(0, 6) & "-" & strJumin2
			End If

		End Set
	End Property

	Public ReadOnly Property fnGetJumin1() As String
		Get
			' fnGetJuminValue14 always holds exactly one dash, so Split gives two elements and
			' index 1 always exists.
			Dim avList() As String = fnGetJuminValue14.Split("-"c)
			Return(avList(0))
		End Get
	End Property

	Public ReadOnly Property fnGetJumin2() As String
		Get
			Dim avList() As String = fnGetJuminValue14.Split("-"c)
			Return(avList(1))
		End Get
	End Property

	Public ReadOnly Property fnGetJuminValue13() As String
		Get
			Return txtJumin.Text.Replace("-", "")
		End Get
	End Property

	Public ReadOnly Property fnGetJuminValue14() As String
		Get
			Dim strJuminValue As String = txtJumin.Text
			strJuminValue = strJuminValue.Replace("-", "")
			' Shorter input gets a trailing dash, so "1234" returns "1234-".
			If strJuminValue.Length < 7 Then
				strJuminValue = strJuminValue & "-"
			Else
				strJuminValue = strJuminValue.Substring(0, 6) & "-" & strJuminValue.Substring(6, strJuminValue.Length - 6)
			End If

			Return(strJuminValue)
		End Get
	End Property

  ''' <summary>
  ''' 생년월일
  ''' </summary>
  ''' <value>yyyy/mm/dd</value>
  ''' <returns>string</returns>
	Public ReadOnly Property fnGetBirthDate() As String
		Get
			' Returns "yyyy/mm/dd", or "" when fewer than six digits are present; the month and
			' day taken from Now are overwritten on every path that returns them.
			Dim strJumin As String = txtJumin.Text
			Dim strBirth As String = ""
			Dim strYear As String = Microsoft.VisualBasic.Right(CStr(Now.Year), 2)
			Dim strMonth As String = Microsoft.VisualBasic.Right("00" & CStr(Now.Month), 2)
			Dim strDay As String = Microsoft.VisualBasic.Right("00" & CStr(Now.Day), 2)

			strJumin = strJumin.Replace("-", "")


			If strJumin.Length > 6 Then
				Dim strJuminSN As String = strJumin.Substring(6, 1)
				' A seventh digit of 1 or 2 means the 1900s and 3 or 4 the 2000s; any other digit
				' falls back to the two-digit pivot below.
				If strJuminSN = "1" OrElse strJuminSN = "2" Then
					' The raw text is used for year, month and day because the dash only follows
					' the sixth character, so positions 0 to 5 match the stripped digits.
					strYear = "19" & txtJumin.Text.Substring(0, 2)
				ElseIf strJuminSN = "3" OrElse strJuminSN = "4" Then
					strYear = "20" & txtJumin.Text.Substring(0, 2)
				Else
					strYear = txtJumin.Text.Substring(0, 2)
					' Pivot rule: if 1900 plus the two digits is at or below the current year
					' minus 100, the year moves into the 2000s. CInt throws when these characters
					' are not numeric.
					If 1900 + CInt(strYear) <= Now.Year - 100 Then
						strYear = "20" & strYear
					Else
						strYear = "19" & strYear
					End If
				End If
				strMonth = txtJumin.Text.Substring(2, 2)
				strDay = txtJumin.Text.Substring(4, 2)
				strBirth = strYear + "/" + strMonth + "/" + strDay

			ElseIf strJumin.Length = 6 Then
				strYear = txtJumin.Text.Substring(0, 2)
				If 1900 + CInt(strYear) <= Now.Year - 100 Then
					strYear = "20" & strYear
				Else
					strYear = "19" & strYear
				End If

				strMonth = strJumin.Substring(2, 2)
				strDay = strJumin.Substring(4, 2)
				strBirth = strYear + "/" + strMonth + "/" + strDay

			Else
				strBirth = ""
			End If
			Return (strBirth)

		End Get
	End Property

	''' <summary>
	''' Passing 0 or omitting intNowYear uses the current year. The age is a plain year difference
	''' that ignores month and day: with seventh digit 3, front "05" and intNowYear 2030, the result
	''' is 2030 - 2005 = 25.
	''' </summary>
	Public ReadOnly Property fnGetAge(Optional ByVal intNowYear As Integer = 0) As Integer
		Get
			Dim intAge As Integer = 0
			Dim strBirth As String
			Dim strYear As String
			If intNowYear = 0 Then
				intNowYear = Now.Year
			End If


			strYear = Microsoft.VisualBasic.Right(CStr(intNowYear), 2)
			strBirth = txtJumin.Text
			strBirth = strBirth.Replace("-", "")

			If strBirth.Length > 6 Then
				Dim strBirthSN As String = strBirth.Substring(6, 1)
				If strBirthSN = "1" OrElse strBirthSN = "2" Then
					strYear = "19" & txtJumin.Text.Substring(0, 2)
				ElseIf strBirthSN = "3" OrElse strBirthSN = "4" Then
					strYear = "20" & txtJumin.Text.Substring(0, 2)
				Else
					strYear = txtJumin.Text.Substring(0, 2)
					' The pivot uses intNowYear rather than the clock. With intNowYear 2030, "25"
					' gives 1925 <= 1930, so 2025, while "40" gives 1940 > 1930, so 1940.
					If 1900 + CInt(strYear) <= intNowYear - 100 Then
						strYear = "20" & strYear
					Else
						strYear = "19" & strYear
					End If

				End If
				intAge = intNowYear - CInt(strYear)
			ElseIf strBirth.Length = 6 Then
				strYear = txtJumin.Text.Substring(0, 2)
				If 1900 + CInt(strYear) <= intNowYear - 100 Then
					strYear = "20" & strYear
				Else
					strYear = "19" & strYear
				End If
				intAge = intNowYear - CInt(strYear)
			Else
				intAge = 0
			End If
			Return (intAge)

		End Get

	End Property

	''' <summary>
	''' A seventh digit of 1 or 3 passes "1" to the combo helper, and 2 or 4 passes "0"; any other
	''' digit leaves both the flag and the combo unchanged.
	''' </summary>
	Public Sub fnSetSexComboItem()
		Dim strJumin13 As String = txtJumin.Text.Replace("-", "")

		If strJumin13.Length > 6 Then
			Dim strSex As String = strJumin13.Substring(6, 1)

			If strSex = "1" OrElse strSex = "3" Then
				blnMaleTF = True
				If cboSexCombo Is Nothing = False Then
					DF.fnSetComboIdx(cboSexCombo, CStr(1), 0)
				End If
			ElseIf strSex = "2" OrElse strSex = "4" Then
				blnMaleTF = False
				If cboSexCombo Is Nothing = False Then
					DF.fnSetComboIdx(cboSexCombo, CStr(0), 0)
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Refreshes the cached flag as a side effect and returns the previous value when the seventh
	''' digit gives no answer.
	''' </summary>
	Public ReadOnly Property fnGetMaleTF() As Boolean
		Get
			Dim strJumin13 As String = txtJumin.Text.Replace("-", "")

			If strJumin13.Length > 6 Then
				Dim strSex As String = strJumin13.Substring(6, 1)

				If strSex = "1" OrElse strSex = "3" Then
					blnMaleTF = True
				ElseIf strSex = "2" OrElse strSex = "4" Then
					blnMaleTF = False
				End If
			End If
			Return blnMaleTF
		End Get
	End Property

	Public ReadOnly Property fnGetMaleString() As String
		Get
			Dim strMale As String = ""
			If fnGetMaleTF Then
				strMale = "남자"
			Else
				strMale = "여자"
			End If
			Return strMale
		End Get
	End Property

	Public WriteOnly Property fnReadOnly() As Boolean
		Set(ByVal value As Boolean)
			txtJumin.ReadOnly = value
		End Set
	End Property


#End Region

	'------------------------------------------------------
	' 실명확인
	'------------------------------------------------------
	Private Sub btnRealName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRealName.Click
	  Dim strNAME As String = ""
	  Dim strJuminNum As String = ""
	  Dim RecvDataSet As DataSet
	  ' Both the name and the number must be present before any request is made; otherwise the
	  ' handler shows a message and focuses the empty box.
	  If NameTextBox.Text.Length = 0 Then
	    MsgBox("이용자의 이름을 입력하세요.", MsgBoxStyle.Exclamation)
	    NameTextBox.Focus()
	    Exit Sub
	  End If

	  If txtJumin.Text.Length = 0 Then
	    MsgBox("이용자의 주민등록번호를 입력하세요.", MsgBoxStyle.Exclamation)
	    txtJumin.Focus()
	    Exit Sub
	  End If

	  strNAME = NameTextBox.Text
	  strJuminNum = txtJumin.Text
	  RecvDataSet = New DataSet("ObjectList")

	  Try

	    Me.Cursor = Cursors.WaitCursor

			' DF.fnValidRealName 과 같은 실명확인 주소에 이름과 번호를 넘긴다.
			Dim RecvData As String = "http://www.namecheck-service.example/NameService/Service/ClientNameCheck.asp?Name=" & DF.fnEncodingChageURLto(strNAME) & "&Jumin=" & strJuminNum.Replace("-", "")

			' ReadXml fetches and parses the response from the request string built above; the
			' first cell of the first table is the result code.
			RecvDataSet.ReadXml(RecvData)

	    Dim strCODE As String = RecvDataSet.Tables(0).Rows(0).Item(0).ToString


	    ' Code 0 sets the valid flag and disables both inputs and the button so the checked pair
	    ' cannot be edited; -2, -3 and any other code clear both boxes and refocus the name.
	    If strCODE = CStr(0) Then
	      MsgBox(strNAME & "님의 실명 확인되었습니다.", MsgBoxStyle.Information)
	      blnValidRealNameTF = True
	      NameTextBox.Enabled = False
	      txtJumin.Enabled = False
	      btnRealName.Enabled = False

	    ElseIf strCODE = CStr(-2) Then
	      MsgBox("이름과 주민등록번호가 일치하지 않습니다.", MsgBoxStyle.Exclamation)

	      NameTextBox.Text = ""
	      txtJumin.Text = ""
	      NameTextBox.Focus()
	    ElseIf strCODE = CStr(-3) Then
	      MsgBox("등록되지 않은 주민등록번호입니다." & ControlChars.NewLine & _
	             "아래의 사이트에서 실명 등록을 하여 주시기 바랍니다." & ControlChars.NewLine & _
	             "http://www.namecheck.co.kr/per/p00.asp", MsgBoxStyle.Exclamation)

	      NameTextBox.Text = ""
	      txtJumin.Text = ""
	      NameTextBox.Focus()
	    Else
	      MsgBox("잘못된 주민등록번호입니다. 다시 입력하여 주세요.", MsgBoxStyle.Exclamation)

	      NameTextBox.Text = ""
	      txtJumin.Text = ""
	      NameTextBox.Focus()

	    End If


	  Catch ex As Exception
	    ' Rethrown with the handler name prefixed and the original as inner exception; Finally
	    ' restores the cursor on both paths.
	    Throw (New Exception("PriviNixJumin:btnRealName_Click" & ex.Message & ControlChars.CrLf, ex))
	  Finally
	    Me.Cursor = Cursors.Default
	  End Try

	End Sub

	Private Sub PriviNixJumin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    ' Keeps the inner number box's font equal to the control's font, both at load and whenever the
    ' font changes.
    txtJumin.Font = Me.Font
    txtJumin.Font = Me.Font

  End Sub

  Private Sub PriviNixJumin_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged

    txtJumin.Font = Me.Font
    txtJumin.Font = Me.Font
  End Sub



  Private Sub txtJumin1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJumin.Leave
    ' Reformats on leave, so typing "1234561234567" leaves "123456-1234567" in the box.
    txtJumin.Text = fnGetJuminValue14

	End Sub

	Private Sub txtJumin1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJumin.KeyPress
		' KeyPress 이벤트 발생
		RaiseEvent KeyPress(sender, e)
		' This check runs after KeyPress has fired for every key, so Enter raises both events in
		' that order.
		If e.KeyChar = Chr(13) Then '엔터 키 입력시
		  '이벤트 발생
		  RaiseEvent evKeyEnter(Me, e)
		End If
	End Sub

End Class
