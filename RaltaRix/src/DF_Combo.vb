' Fills WinForms ComboBox controls with MyCode items: administrative regions, colors, payment and
' bank codes, status flags, year/month/day/hour/minute lists, serial-port settings, installed
' printers and fonts, plus lists read from a database. Most fillers clear the list, prepend a
' leading prompt entry when a boolean flag asks for it, wrap the adds in BeginUpdate/EndUpdate and
' finish by setting SelectedIndex. The lists depend on each other in a few places:
' fnSetComboAddress2Idx takes the number chosen from fnSetComboAddress1Idx, and fnComboDate reads
' the texts of combos filled by fnSetComboYear and fnSetComboMonth. Many fixed lists go through
' fnSetComboMenual, and two fillers run a stored procedure through DF.fnGetExecProcSELECT.
' Failures are usually rethrown as a new Exception whose message starts with a tag naming the
' method, with the original exception kept as the inner one.
Imports System.Data.SqlClient
''' <summary>
''' Every member is Shared and no field exists, so calls share no state; each call only changes the
''' combo it is given.
''' </summary>
Public Class DF_Combo
    ''' <summary>
    ''' Lists the sixteen provinces with values 1 to 16 in a fixed order; these numbers are the
    ''' indexes fnSetComboAddress2Idx switches on. For example, choosing 서울 yields 9, which selects
    ''' the Case 9 district list there. When blnAllTF is set, a nationwide entry with value 0 comes
    ''' first.
    ''' </summary>
    Public Shared Sub fnSetComboAddress1Idx(ByVal cboCombo As ComboBox, Optional ByVal blnAllTF As Boolean = False)
        ' This is the only clear: both branches call fnSetComboMenual with blnClearTF False, so
        ' that helper appends without clearing again.
        cboCombo.Items.Clear()
        If blnAllTF Then
            ' The nationwide entry is first, so the SelectedIndex 0 set by fnSetComboMenual lands
            ' on it and not on a province.
            fnSetComboMenual(cboCombo, _
                             False, _
                             New MyCode("전국", 0), _
                             New MyCode("강원", 1), _
                             New MyCode("경기", 2), _
                             New MyCode("경남", 3), _
                             New MyCode("경북", 4), _
                             New MyCode("광주", 5), _
                             New MyCode("대구", 6), _
                             New MyCode("대전", 7), _
                             New MyCode("부산", 8), _
                             New MyCode("서울", 9), _
                             New MyCode("울산", 10), _
                             New MyCode("인천", 11), _
                             New MyCode("전남", 12), _
                             New MyCode("전북", 13), _
                             New MyCode("제주", 14), _
                             New MyCode("충남", 15), _
                             New MyCode("충북", 16))
        Else
            ' Without the nationwide entry, index 0 is 강원, so the first province starts out
            ' selected.
            fnSetComboMenual(cboCombo, _
                             False, _
                             New MyCode("강원", 1), _
                             New MyCode("경기", 2), _
                             New MyCode("경남", 3), _
                             New MyCode("경북", 4), _
                             New MyCode("광주", 5), _
                             New MyCode("대구", 6), _
                             New MyCode("대전", 7), _
                             New MyCode("부산", 8), _
                             New MyCode("서울", 9), _
                             New MyCode("울산", 10), _
                             New MyCode("인천", 11), _
                             New MyCode("전남", 12), _
                             New MyCode("전북", 13), _
                             New MyCode("제주", 14), _
                             New MyCode("충남", 15), _
                             New MyCode("충북", 16))
        End If

    End Sub
    ''' <summary>
    ''' Lists the districts of one province, keyed by the province number 1 to 16 from
    ''' fnSetComboAddress1Idx. A district name shared by several cities gets a different number in
    ''' each. For example, 중구 is 11 under 서울, 54 under 대구, 111 under 대전, 205 under 부산, 186 under 울산
    ''' and 230 under 인천. The order inside each Case is the display order only; it is neither
    ''' numeric nor alphabetical.
    ''' </summary>
    Public Shared Sub fnSetComboAddress2Idx(ByVal cboCombo As ComboBox, ByVal intAddress1Idx As Integer, Optional ByVal blnAllTF As Boolean = False)
        ' Clearing drops the current selection, and this method never sets SelectedIndex
        ' afterward. The caller must choose a district.
        cboCombo.Items.Clear()
        If blnAllTF Then
            ' Uses value 0, the same number the nationwide province entry carries, for the
            ' whole-province choice.
            cboCombo.Items.Add(New MyCode("전지역", 0))
        End If

        With cboCombo.Items
            ' A province number of 0 (the nationwide entry) or any number outside 1 to 16 matches
            ' no Case. The combo then holds only the optional 전지역 entry, or nothing.
            Select Case intAddress1Idx
                ' Each Case appends to the same Items collection through the enclosing With block,
                ' after the optional leading entry.
                Case 1 '강원
                    .Add(New MyCode("정선군", 18))
                    .Add(New MyCode("양구군", 20))
                    .Add(New MyCode("양양군", 39))
                    .Add(New MyCode("횡성군", 55))
                    .Add(New MyCode("삼척시", 57))
                    .Add(New MyCode("고성군", 73))
                    .Add(New MyCode("춘천시", 89))
                    .Add(New MyCode("강릉시", 124))
                    .Add(New MyCode("홍천군", 139))
                    .Add(New MyCode("화천군", 140))
                    .Add(New MyCode("철원군", 143))
                    .Add(New MyCode("평창군", 151))
                    .Add(New MyCode("영월군", 153))
                    .Add(New MyCode("태백시", 170))
                    .Add(New MyCode("인제군", 182))
                    .Add(New MyCode("원주시", 213))
                    .Add(New MyCode("동해시", 244))
                    .Add(New MyCode("속초시", 248))

                ' This is the longest list, with 44 entries; cities split into wards appear once
                ' per ward, each with its own number.
                Case 2 '경기
                    .Add(New MyCode("고양시 덕양구", 246))
                    .Add(New MyCode("이천시", 247))
                    .Add(New MyCode("의정부시", 235))
                    .Add(New MyCode("평택시", 236))
                    .Add(New MyCode("안산시 단원구", 241))
                    .Add(New MyCode("김포시", 216))
                    .Add(New MyCode("고양시 일산동구", 219))
                    .Add(New MyCode("파주시", 222))
                    .Add(New MyCode("오산시", 232))
                    .Add(New MyCode("과천시", 212))
                    .Add(New MyCode("성남시 중원구", 199))
                    .Add(New MyCode("수원시 영통구", 201))
                    .Add(New MyCode("광주시", 183))
                    .Add(New MyCode("성남시 수정구", 194))
                    .Add(New MyCode("양평군", 168))
                    .Add(New MyCode("성남시 분당구", 169))
                    .Add(New MyCode("부천시 원미구", 165))
                    .Add(New MyCode("구리시", 177))
                    .Add(New MyCode("여주군", 154))
                    .Add(New MyCode("안산시 상록구", 156))
                    .Add(New MyCode("용인시 수지구", 158))
                    .Add(New MyCode("하남시", 147))
                    .Add(New MyCode("부천시 소사구", 137))
                    .Add(New MyCode("용인시 기흥구", 138))
                    .Add(New MyCode("남양주시", 133))
                    .Add(New MyCode("군포시", 134))
                    .Add(New MyCode("수원시 팔달구", 126))
                    .Add(New MyCode("안성시", 129))
                    .Add(New MyCode("동두천시", 117))
                    .Add(New MyCode("양주시", 120))
                    .Add(New MyCode("시흥시", 94))
                    .Add(New MyCode("부천시 오정구", 96))
                    .Add(New MyCode("의왕시", 80))
                    .Add(New MyCode("안양시 동안구", 81))
                    .Add(New MyCode("포천시", 84))
                    .Add(New MyCode("가평군", 59))
                    .Add(New MyCode("화성시", 68))
                    .Add(New MyCode("고양시 일산서구", 72))
                    .Add(New MyCode("용인시 처인구", 52))
                    .Add(New MyCode("연천군", 28))
                    .Add(New MyCode("수원시 장안구", 36))
                    .Add(New MyCode("수원시 권선구", 13))
                    .Add(New MyCode("안양시 만안구", 1))
                    .Add(New MyCode("광명시", 10))


                ' 고성군 appears here with 51 and under 강원 with 73, so only the number tells the two
                ' apart.
                Case 3 '경남
                    .Add(New MyCode("함안군", 12))
                    .Add(New MyCode("통영시", 37))
                    .Add(New MyCode("창원시 마산합포구", 50))
                    .Add(New MyCode("고성군", 51))
                    .Add(New MyCode("의령군", 43))
                    .Add(New MyCode("함양군", 71))
                    .Add(New MyCode("거창군", 79))
                    .Add(New MyCode("진주시", 92))
                    .Add(New MyCode("합천군", 106))
                    .Add(New MyCode("창원시 마산회원구", 110))
                    .Add(New MyCode("창녕군", 113))
                    .Add(New MyCode("양산시", 116))
                    .Add(New MyCode("남해군", 150))
                    .Add(New MyCode("창원시 성산구", 193))
                    .Add(New MyCode("사천시", 206))
                    .Add(New MyCode("김해시", 208))
                    .Add(New MyCode("창원시 진해구", 209))
                    .Add(New MyCode("거제시", 234))
                    .Add(New MyCode("산청군", 226))
                    .Add(New MyCode("창원시 의창구", 224))
                    .Add(New MyCode("밀양시", 217))
                    .Add(New MyCode("하동군", 243))


                Case 4 '경북
                    .Add(New MyCode("안동시", 249))
                    .Add(New MyCode("경주시", 227))
                    .Add(New MyCode("구미시", 200))
                    .Add(New MyCode("김천시", 190))
                    .Add(New MyCode("포항시 남구", 180))
                    .Add(New MyCode("영덕군", 174))
                    .Add(New MyCode("고령군", 163))
                    .Add(New MyCode("칠곡군", 160))
                    .Add(New MyCode("의성군", 161))
                    .Add(New MyCode("청송군", 128))
                    .Add(New MyCode("성주군", 107))
                    .Add(New MyCode("영주시", 121))
                    .Add(New MyCode("영천시", 118))
                    .Add(New MyCode("울진군", 119))
                    .Add(New MyCode("봉화군", 103))
                    .Add(New MyCode("문경시", 105))
                    .Add(New MyCode("청도군", 88))
                    .Add(New MyCode("영양군", 86))
                    .Add(New MyCode("경산시", 64))
                    .Add(New MyCode("예천군", 67))
                    .Add(New MyCode("상주시", 61))
                    .Add(New MyCode("울릉군", 53))
                    .Add(New MyCode("군위군", 32))
                    .Add(New MyCode("포항시 북구", 15))

                Case 5 '광주
                    .Add(New MyCode("광산구", 82))
                    .Add(New MyCode("동구", 75))
                    .Add(New MyCode("북구", 93))
                    .Add(New MyCode("남구", 215))
                    .Add(New MyCode("서구", 239))

                Case 6 '대구
                    .Add(New MyCode("북구", 223))
                    .Add(New MyCode("달서구", 185))
                    .Add(New MyCode("달성군", 142))
                    .Add(New MyCode("동구", 179))
                    .Add(New MyCode("서구", 135))
                    .Add(New MyCode("수성구", 9))
                    .Add(New MyCode("남구", 14))
                    .Add(New MyCode("중구", 54))

                Case 7 '대전
                    .Add(New MyCode("유성구", 60))
                    .Add(New MyCode("중구", 111))
                    .Add(New MyCode("서구", 152))
                    .Add(New MyCode("대덕구", 159))
                    .Add(New MyCode("동구", 225))

                Case 8 '부산
                    .Add(New MyCode("영도구", 231))
                    .Add(New MyCode("남구", 237))
                    .Add(New MyCode("수영구", 238))
                    .Add(New MyCode("부산진구", 173))
                    .Add(New MyCode("동래구", 187))
                    .Add(New MyCode("서구", 211))
                    .Add(New MyCode("금정구", 204))
                    .Add(New MyCode("중구", 205))
                    .Add(New MyCode("해운대구", 122))
                    .Add(New MyCode("동구", 95))
                    .Add(New MyCode("사상구", 85))
                    .Add(New MyCode("북구", 77))
                    .Add(New MyCode("강서구", 78))
                    .Add(New MyCode("연제구", 63))
                    .Add(New MyCode("기장군", 16))
                    .Add(New MyCode("사하구", 4))

                ' The Seoul list ends with 251, the highest district number in this method.
                Case 9 '서울
                    .Add(New MyCode("금천구", 5))
                    .Add(New MyCode("송파구", 6))
                    .Add(New MyCode("중구", 11))
                    .Add(New MyCode("서초구", 24))
                    .Add(New MyCode("용산구", 29))
                    .Add(New MyCode("강북구", 30))
                    .Add(New MyCode("은평구", 22))
                    .Add(New MyCode("양천구", 58))
                    .Add(New MyCode("광진구", 44))
                    .Add(New MyCode("동작구", 45))
                    .Add(New MyCode("성동구", 41))
                    .Add(New MyCode("마포구", 97))
                    .Add(New MyCode("도봉구", 91))
                    .Add(New MyCode("동대문구", 104))
                    .Add(New MyCode("강동구", 99))
                    .Add(New MyCode("강남구", 100))
                    .Add(New MyCode("서대문구", 101))
                    .Add(New MyCode("종로구", 102))
                    .Add(New MyCode("영등포구", 109))
                    .Add(New MyCode("중랑구", 115))
                    .Add(New MyCode("관악구", 130))
                    .Add(New MyCode("구로구", 189))
                    .Add(New MyCode("노원구", 178))
                    .Add(New MyCode("성북구", 162))
                    .Add(New MyCode("강서구", 251))

                Case 10 '울산
                    .Add(New MyCode("중구", 186))
                    .Add(New MyCode("남구", 141))
                    .Add(New MyCode("동구", 56))
                    .Add(New MyCode("북구", 27))
                    .Add(New MyCode("울주군", 19))

                Case 11 '인천
                    .Add(New MyCode("부평구", 2))
                    .Add(New MyCode("서구", 3))
                    .Add(New MyCode("계양구", 34))
                    .Add(New MyCode("동구", 114))
                    .Add(New MyCode("강화군", 181))
                    .Add(New MyCode("남동구", 155))
                    .Add(New MyCode("옹진군", 164))
                    .Add(New MyCode("남구", 242))
                    .Add(New MyCode("연수구", 229))
                    .Add(New MyCode("중구", 230))

                Case 12 '전남
                    .Add(New MyCode("여수시", 245))
                    .Add(New MyCode("장성군", 166))
                    .Add(New MyCode("곡성군", 167))
                    .Add(New MyCode("진도군", 148))
                    .Add(New MyCode("구례군", 149))
                    .Add(New MyCode("해남군", 191))
                    .Add(New MyCode("무안군", 196))
                    .Add(New MyCode("장흥군", 198))
                    .Add(New MyCode("영광군", 210))
                    .Add(New MyCode("화순군", 108))
                    .Add(New MyCode("목포시", 123))
                    .Add(New MyCode("완도군", 127))
                    .Add(New MyCode("강진군", 98))
                    .Add(New MyCode("함평군", 87))
                    .Add(New MyCode("순천시", 76))
                    .Add(New MyCode("영암군", 38))
                    .Add(New MyCode("고흥군", 21))
                    .Add(New MyCode("신안군", 7))
                    .Add(New MyCode("보성군", 66))
                    .Add(New MyCode("담양군", 69))
                    .Add(New MyCode("광양시", 40))
                    .Add(New MyCode("나주시", 46))

                Case 13 '전북
                    .Add(New MyCode("진안군", 48))
                    .Add(New MyCode("무주군", 23))
                    .Add(New MyCode("전주시 완산구", 31))
                    .Add(New MyCode("익산시", 74))
                    .Add(New MyCode("김제시", 131))
                    .Add(New MyCode("남원시", 136))
                    .Add(New MyCode("임실군", 202))
                    .Add(New MyCode("장수군", 195))
                    .Add(New MyCode("완주군", 192))
                    .Add(New MyCode("정읍시", 184))
                    .Add(New MyCode("부안군", 188))
                    .Add(New MyCode("전주시 덕진구", 172))
                    .Add(New MyCode("고창군", 240))
                    .Add(New MyCode("순창군", 233))
                    .Add(New MyCode("군산시", 220))

                ' Jeju has only two entries, so with blnAllTF off the list is just 제주시 and 서귀포시.
                Case 14 '제주
                    .Add(New MyCode("제주시", 221))
                    .Add(New MyCode("서귀포시", 17))

                Case 15 '충남
                    .Add(New MyCode("태안군", 35))
                    .Add(New MyCode("계룡시", 25))
                    .Add(New MyCode("예산군", 26))
                    .Add(New MyCode("연기군", 33))
                    .Add(New MyCode("홍성군", 49))
                    .Add(New MyCode("부여군", 42))
                    .Add(New MyCode("공주시", 65))
                    .Add(New MyCode("서천군", 62))
                    .Add(New MyCode("천안시 서북구", 132))
                    .Add(New MyCode("보령시", 125))
                    .Add(New MyCode("천안시 동남구", 83))
                    .Add(New MyCode("당진시", 218))
                    .Add(New MyCode("논산시", 250))
                    .Add(New MyCode("서산시", 175))
                    .Add(New MyCode("아산시", 146))
                    .Add(New MyCode("금산군", 144))
                    .Add(New MyCode("청양군", 157))

                Case 16 '충북
                    .Add(New MyCode("증평군", 145))
                    .Add(New MyCode("음성군", 176))
                    .Add(New MyCode("영동군", 171))
                    .Add(New MyCode("진천군", 197))
                    .Add(New MyCode("보은군", 203))
                    .Add(New MyCode("단양군", 207))
                    .Add(New MyCode("청원군", 214))
                    .Add(New MyCode("옥천군", 228))
                    .Add(New MyCode("청주시 흥덕구", 90))
                    .Add(New MyCode("충주시", 112))
                    .Add(New MyCode("괴산군", 70))
                    .Add(New MyCode("청주시 상당구", 47))
                    .Add(New MyCode("제천시", 8))

            End Select
        End With

    End Sub
    ''' <summary>
    ''' Adds every named color from the KnownColor enumeration except system colors. Each item
    ''' carries the color name, its packed ARGB integer and the Color itself. intSelectIndex is a
    ''' position in this filtered list, not a color number, so the same index always refers to the
    ''' same color only while the enumeration and the filter stay unchanged.
    ''' </summary>
    Public Shared Sub fnSetComboColor(ByVal cboCombo As ComboBox, ByVal intSelectIndex As Integer)
        Dim KnownColor As KnownColor
        With cboCombo.Items
            .Clear()
            ' The loop variable is the KnownColor local declared above, assigned from each value
            ' that Enum.GetValues returns.
            For Each KnownColor In System.Enum.GetValues(GetType(KnownColor))
                Dim col As System.Drawing.Color = System.Drawing.Color.FromKnownColor(KnownColor)
                ' System colors such as Control or WindowText describe UI elements, not fixed
                ' colors, so they are left out of the palette.
                If Not col.IsSystemColor Then
                    ' ToArgb packs alpha, red, green and blue into one Integer. For example,
                    ' opaque red (FF,FF,00,00) gives -65536, because the alpha byte sets the sign
                    ' bit.
                    .Add(New MyCode(col.Name, col.ToArgb, col))
                End If
            Next
        End With
        ' An index of -1 or at least Count is ignored; after the Clear above, the combo then has
        ' no selection.
        If intSelectIndex >= 0 And intSelectIndex < cboCombo.Items.Count Then
            cboCombo.SelectedIndex = intSelectIndex
        End If
    End Sub
    ''' <summary>
    ''' Copies the source's items into the target in the same order and gives the target the same
    ''' selected position. It can be used to give a second combo the same list that another filler
    ''' built.
    ''' </summary>
    Public Shared Sub fnSetComboCopy(cboSourse As ComboBox, cboTarget As ComboBox)
        Try
            ' The target is enabled before filling, even when the source is disabled.
            cboTarget.Enabled = True
            cboTarget.Items.Clear()
            ' Each item is added as the same object the source holds; no new MyCode is built.
            For Each _Item In cboSourse.Items
                cboTarget.Items.Add(_Item)
            Next
            ' A source with no selection has SelectedIndex -1, which passes this test, so the
            ' target also ends up with no selection.
            If cboTarget.Items.Count > cboSourse.SelectedIndex Then
                cboTarget.SelectedIndex = cboSourse.SelectedIndex
            Else
                cboTarget.Enabled = cboTarget.Enabled
            End If
        Catch ex As Exception
            ' Unlike the DF_Combo-tagged methods, this one tags its error with the DF prefix.
            Throw New Exception("DF:fnSetComboCopy" & ex.Message & vbCrLf, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Payment methods carry letter codes A, B, C and E. C is added only when isBankingTF is set,
    ''' so the position of 휴대전화 (E) moves between index 2 and 4 depending on both flags. Callers
    ''' should read the value instead of relying on a fixed position.
    ''' </summary>
    Public Shared Sub fnSetComboPayWay(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean, ByVal isBankingTF As Boolean)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If AllTF Then
                ' The prompt entry carries an empty value, unlike the letter codes of the real
                ' methods.
                cboCombo.Items.Add(New MyCode("결제 방법", ""))
            End If
            cboCombo.Items.Add(New MyCode("신용카드", "A"))
            cboCombo.Items.Add(New MyCode("실시간이체", "B"))
            If isBankingTF Then
                cboCombo.Items.Add(New MyCode("무통장입금", "C"))
            End If
            cboCombo.Items.Add(New MyCode("휴대전화", "E"))
            ' Redraw resumes before the selection is set, so the selection change happens on a
            ' fully built list.
            cboCombo.EndUpdate()
            ' Selects the prompt when AllTF is set, otherwise 신용카드 with code A.
            cboCombo.SelectedIndex = 0

        Catch ex As Exception
            Throw New Exception("DF:fnSetComboPayWay" & ex.Message & vbCrLf, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Fills bank names, each used as both text and value. Items are not cleared first, so calling
    ''' this twice on the same combo repeats the whole list. Four banks come first; the rest follow
    ''' in Hangul order.
    ''' </summary>
    Public Shared Sub fnSetComboBank(ByVal TargetCombo As ComboBox, _
                                     ByVal AllTF As Boolean, _
                                     ByVal blnSplitTF As Boolean)

        If AllTF Then
            ' The prompt value is empty, which sets it apart from every real bank, since each
            ' bank's value is its own name.
            TargetCombo.Items.Add(New MyCode("은행선택", ""))
        End If
        TargetCombo.Items.Add(New MyCode("국민은행", "국민은행"))
        TargetCombo.Items.Add(New MyCode("농협", "농협"))
        TargetCombo.Items.Add(New MyCode("신한은행", "신한은행"))
        TargetCombo.Items.Add(New MyCode("우리은행", "우리은행"))
        If blnSplitTF Then
            ' The separator also has an empty value, so by value alone it cannot be told apart
            ' from the 은행선택 prompt.
            TargetCombo.Items.Add(New MyCode("----------", ""))
        End If
        TargetCombo.Items.Add(New MyCode("경남은행", "경남은행"))
        TargetCombo.Items.Add(New MyCode("광주은행", "광주은행"))
        TargetCombo.Items.Add(New MyCode("기업은행", "기업은행"))
        TargetCombo.Items.Add(New MyCode("대구은행", "대구은행"))
        TargetCombo.Items.Add(New MyCode("부산은행", "부산은행"))
        TargetCombo.Items.Add(New MyCode("새마을금고", "새마을금고"))
        TargetCombo.Items.Add(New MyCode("씨티은행", "씨티은행"))
        TargetCombo.Items.Add(New MyCode("외환은행", "외환은행"))
        TargetCombo.Items.Add(New MyCode("우체국", "우체국"))
        TargetCombo.Items.Add(New MyCode("전북은행", "전북은행"))
        TargetCombo.Items.Add(New MyCode("제일은행", "제일은행"))
        TargetCombo.Items.Add(New MyCode("조흥은행", "조흥은행"))
        TargetCombo.Items.Add(New MyCode("하나은행", "하나은행"))
        ' Selects the prompt when AllTF is set, otherwise 국민은행; an already filled combo keeps its
        ' old first item at index 0.
        TargetCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills institutions with three-digit codes kept as strings, so leading zeros survive ("001",
    ''' not 1). Entries are in ascending code order: banks and other bodies from 001 to 099, then
    ''' securities firms from 209 to 292. Like fnSetComboBank, it appends without clearing.
    ''' </summary>
    Public Shared Sub fnSetComboBankNew(ByVal TargetCombo As ComboBox, _
                                        ByVal AllTF As Boolean, _
                                        ByVal blnSplitTF As Boolean)

        If AllTF Then
            TargetCombo.Items.Add(New MyCode("은행선택", ""))
        End If
        With TargetCombo.Items
            ' Code values are strings, so a caller comparing them with numbers must convert; "001"
            ' and 1 are not the same value.
            .Add(New MyCode("한국은행", "001"))
            .Add(New MyCode("산업은행", "002"))
            .Add(New MyCode("기업은행", "003"))
            .Add(New MyCode("국민은행", "004"))
            .Add(New MyCode("외환은행", "005"))
            .Add(New MyCode("수협중앙회", "007"))
            .Add(New MyCode("수출입은행", "008"))
            .Add(New MyCode("농협중앙회", "011"))
            .Add(New MyCode("농협회원조합", "012"))
            .Add(New MyCode("우리은행", "020"))
            .Add(New MyCode("SC제일은행", "023"))
            .Add(New MyCode("한국씨티은행", "027"))
            .Add(New MyCode("대구은행", "031"))
            .Add(New MyCode("부산은행", "032"))
            .Add(New MyCode("광주은행", "034"))
            .Add(New MyCode("제주은행", "035"))
            .Add(New MyCode("전북은행", "037"))
            .Add(New MyCode("경남은행", "039"))
            .Add(New MyCode("새마을금고연합회", "045"))
            .Add(New MyCode("신협중앙회", "048"))
            .Add(New MyCode("상호저축은행", "050"))
            .Add(New MyCode("모건스탠리은행", "052"))
            .Add(New MyCode("HSBC은행", "054"))
            .Add(New MyCode("도이치은행", "055"))
            .Add(New MyCode("알비에스은행", "056"))
            .Add(New MyCode("제이피모간체이스은행", "057"))
            .Add(New MyCode("미즈호코퍼레이트은행", "058"))
            .Add(New MyCode("미쓰비시도쿄UFJ은행", "059"))
            .Add(New MyCode("BOA은행", "060"))
            .Add(New MyCode("산림조합", "064"))
            .Add(New MyCode("지식경제부 우체국", "071"))
            .Add(New MyCode("신용보증기금", "076"))
            .Add(New MyCode("기술신용보증기금", "077"))
            .Add(New MyCode("하나은행", "081"))
            .Add(New MyCode("신한은행", "088"))
            .Add(New MyCode("한국정책금융공사", "092"))
            .Add(New MyCode("한국주택금융공사", "093"))
            .Add(New MyCode("서울보증보험", "094"))
            .Add(New MyCode("경찰청", "095"))
            .Add(New MyCode("한국전자금융(주)", "096"))
            .Add(New MyCode("금융결제원", "099"))
            .Add(New MyCode("동양종합금융증권", "209"))
            .Add(New MyCode("현대증권", "218"))
            .Add(New MyCode("미래에셋증권", "230"))
            .Add(New MyCode("대우증권", "238"))
            .Add(New MyCode("삼성증권", "240"))
            .Add(New MyCode("한국투자증권", "243"))
            .Add(New MyCode("우리투자증권", "247"))
            .Add(New MyCode("교보증권", "261"))
            .Add(New MyCode("하이투자증권", "262"))
            .Add(New MyCode("HMC투자증권", "263"))
            .Add(New MyCode("키움증권", "264"))
            .Add(New MyCode("이트레이드증권", "265"))
            .Add(New MyCode("SK증권", "266"))
            .Add(New MyCode("대신증권", "267"))
            .Add(New MyCode("솔로몬투자증권", "268"))
            .Add(New MyCode("한화증권", "269"))
            .Add(New MyCode("하나대투증권", "270"))
            .Add(New MyCode("신한금융투자", "278"))
            .Add(New MyCode("동부증권", "279"))
            .Add(New MyCode("유진투자증권", "280"))
            .Add(New MyCode("메리츠종합금융증권", "287"))
            .Add(New MyCode("NH투자증권", "289"))
            .Add(New MyCode("부국증권", "290"))
            .Add(New MyCode("신영증권", "291"))
            .Add(New MyCode("LIG투자증권", "292"))
        End With

        ' Index 0 is the prompt when AllTF is set, otherwise 한국은행 with code 001.
        TargetCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Offers a single company account entry with value 1, whose third argument carries the account
    ''' text. With AllTF, a 회사계좌 prompt with value 0 comes first.
    ''' </summary>
    Public Shared Sub fnSetComboBankNordario(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If AllTF Then
                cboCombo.Items.Add(New MyCode("회사계좌", 0))
            End If
            cboCombo.Items.Add(New MyCode("우리은행", 1, "0000-000-000000 (주)예시상사"))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboBankNordario" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Payment state uses 1 for paid and 0 for unpaid. The prompt uses 2 because 0 is already a
    ''' real state. The same 2/1/0 scheme is used by the SMS charge, gender, calendar, SMS result
    ''' and usage fillers below.
    ''' </summary>
    Public Shared Sub fnSetComboPayTF(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If AllTF Then
                cboCombo.Items.Add(New MyCode("납부 상태", 2))
            End If
            cboCombo.Items.Add(New MyCode("납부완료", 1))
            cboCombo.Items.Add(New MyCode("납부전", 0))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboPayTF" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Charge state: 1 for charged, 0 for not yet charged, 2 for the optional prompt.
    ''' </summary>
    Public Shared Sub fnSetComboSmsChargeTF(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If AllTF Then
                cboCombo.Items.Add(New MyCode("충전 상태", 2))
            End If
            cboCombo.Items.Add(New MyCode("충전완료", 1))
            cboCombo.Items.Add(New MyCode("충전전", 0))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSmsChargeTF" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Purchase states carry letters A to G in the order the entries appear; the prompt has an
    ''' empty value, so a filter can tell it apart from any real state.
    ''' </summary>
    Public Shared Sub fnSetComboBuyStatus(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If AllTF Then
                cboCombo.Items.Add(New MyCode("구매상태", ""))
            End If
            cboCombo.Items.Add(New MyCode("입금요망", "A"))
            cboCombo.Items.Add(New MyCode("입금완료", "B"))
            cboCombo.Items.Add(New MyCode("배송준비중", "C"))
            cboCombo.Items.Add(New MyCode("배송완료", "D"))
            cboCombo.Items.Add(New MyCode("취소", "E"))
            cboCombo.Items.Add(New MyCode("반송", "F"))
            cboCombo.Items.Add(New MyCode("환불완료", "G"))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboBuyStatus" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Gender: 1 for 남자, 0 for 여자, and 2 for the optional prompt, following the same scheme as
    ''' fnSetComboPayTF.
    ''' </summary>
    Public Shared Sub fnSetComboManTF(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If AllTF Then
                cboCombo.Items.Add(New MyCode("성별선택", 2))
            End If
            cboCombo.Items.Add(New MyCode("남자", 1))
            cboCombo.Items.Add(New MyCode("여자", 0))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboManTF" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Calendar type: 1 for 양력, 0 for 음력, and 2 for the optional 음력/양력 prompt.
    ''' </summary>
    Public Shared Sub fnSetComboCalenderSunTF(ByVal cboCombo As ComboBox, ByVal AllTF As Boolean)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If AllTF Then
                cboCombo.Items.Add(New MyCode("음력/양력", 2))
            End If
            cboCombo.Items.Add(New MyCode("양력", 1))
            cboCombo.Items.Add(New MyCode("음력", 0))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboCalenderSunTF" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Lists seventeen regions whose second argument is a numeric string such as "02" or "031",
    ''' kept as text so the leading zero survives. Entries are sorted by that string. This list
    ''' includes 세종 and uses a different order and value type than fnSetComboAddress1Idx, so
    ''' positions and values of the two lists do not line up.
    ''' </summary>
    Public Shared Sub fnSetComboLocation(ByVal cboCombo As ComboBox, ByVal isAlll As Boolean)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If isAlll Then
                ' The nationwide entry has empty strings in both value positions.
                cboCombo.Items.Add(New MyCode("전국", "", ""))
            End If
            cboCombo.Items.Add(New MyCode("서울", "02", "서울"))
            cboCombo.Items.Add(New MyCode("경기", "031", "경기"))
            cboCombo.Items.Add(New MyCode("인천", "032", "인천"))
            cboCombo.Items.Add(New MyCode("강원", "033", "강원"))
            cboCombo.Items.Add(New MyCode("충남", "041", "충남"))
            cboCombo.Items.Add(New MyCode("대전", "042", "대전"))
            cboCombo.Items.Add(New MyCode("충북", "043", "충북"))
            cboCombo.Items.Add(New MyCode("세종", "044", "세종"))
            cboCombo.Items.Add(New MyCode("부산", "051", "부산"))
            cboCombo.Items.Add(New MyCode("울산", "052", "울산"))
            cboCombo.Items.Add(New MyCode("대구", "053", "대구"))
            cboCombo.Items.Add(New MyCode("경북", "054", "경북"))
            cboCombo.Items.Add(New MyCode("경남", "055", "경남"))
            cboCombo.Items.Add(New MyCode("전남", "061", "전남"))
            cboCombo.Items.Add(New MyCode("광주", "062", "광주"))
            cboCombo.Items.Add(New MyCode("전북", "063", "전북"))
            cboCombo.Items.Add(New MyCode("제주", "064", "제주"))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboLocation" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Shortest overload: starts at 2007 and clears the combo. It goes through the two-argument
    ''' overload to the full one.
    ''' </summary>
    Public Shared Sub fnSetComboYear(ByVal cboCombo As ComboBox)
        fnSetComboYear(2007, cboCombo)
    End Sub
    Public Shared Sub fnSetComboYear(ByVal StartYear As Integer, ByVal cboCombo As ComboBox)
        fnSetComboYear(StartYear, cboCombo, True)
    End Sub
    ''' <summary>
    ''' Adds one entry for each year from StartYear through next year, inclusive. For a current year
    ''' Y and the default start of 2007, that is 2007 to Y+1, which is Y−2005 entries. A StartYear
    ''' above Y+1 adds nothing. With ComboClearTF False, the years are appended after whatever the
    ''' combo already holds.
    ''' </summary>
    Public Shared Sub fnSetComboYear(ByVal StartYear As Integer, ByVal cboCombo As ComboBox, ByVal ComboClearTF As Boolean)

        Try
            cboCombo.BeginUpdate()
            If ComboClearTF Then
                cboCombo.Items.Clear()
            End If
            For i = StartYear To Now.Year + 1
                ' The Integer year is passed as both the first and the second argument;
                ' fnComboDate later converts the combo's text back into a year number.
                cboCombo.Items.Add(New MyCode(i, i))
            Next
            ' Receives the current year and 0 after the list is built, so the year entries already
            ' exist when this call runs.
            DF.fnSetComboIdx(cboCombo, Now.Year, 0)
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboYear" & ex.Message & vbCrLf, ex)
        Finally
            ' EndUpdate sits in Finally, so redraw resumes even when filling or the call above
            ' throws and the error is rethrown.
            cboCombo.EndUpdate()

        End Try

    End Sub
    ''' <summary>
    ''' Shortest overload: no prompt, combo cleared and no suffix. It chains through the
    ''' three-argument overload to the full one.
    ''' </summary>
    Public Shared Sub fnSetComboMonth(ByVal cboCombo As ComboBox)
        fnSetComboMonth(cboCombo, False)
    End Sub
    Public Shared Sub fnSetComboMonth(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean)
        fnSetComboMonth(cboCombo, isAllTF, True)
    End Sub
    Public Shared Sub fnSetComboMonth(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean, ByVal ComboClearTF As Boolean)
        fnSetComboMonth(cboCombo, isAllTF, ComboClearTF, "")
    End Sub
    ''' <summary>
    ''' Adds months 1 to 12, each shown as the number followed by strMonthName (with "월" as the
    ''' suffix, month 3 shows as 3월). The value is the month number and the third argument is 0. An
    ''' optional 월선택 prompt goes first with value 0 and third argument 1, which marks it apart from
    ''' real months.
    ''' </summary>
    Public Shared Sub fnSetComboMonth(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean, ByVal ComboClearTF As Boolean, ByVal strMonthName As String)
        Try
            cboCombo.BeginUpdate()
            If ComboClearTF Then
                cboCombo.Items.Clear()
            End If
            If isAllTF Then
                ' This text must match the literal that fnComboDate compares against exactly, or a
                ' whole-year choice would be read as a month.
                cboCombo.Items.Add(New MyCode("월선택", 0, 1))
            End If
            For i = 1 To 12
                cboCombo.Items.Add(New MyCode(i & strMonthName, i, 0))
            Next
            ' Receives the current month number and 0 once all months are present.
            DF.fnSetComboIdx(cboCombo, Now.Month, 0)
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboMonth" & ex.Message & vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()

        End Try

    End Sub
    Public Shared Sub fnSetComboDay(ByVal cboCombo As ComboBox)
        fnSetComboDay(cboCombo, False)
    End Sub

    Public Shared Sub fnSetComboDay(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean)
        fnSetComboDay(cboCombo, isAllTF, True)
    End Sub
    ''' <summary>
    ''' Always offers days 1 to 31, whatever the month, so a day that does not exist in a shorter
    ''' month can still be chosen. The optional 일선택 prompt has value 0 and third argument 1, like
    ''' the month prompt.
    ''' </summary>
    Public Shared Sub fnSetComboDay(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean, ByVal ComboClearTF As Boolean)
        Try
            cboCombo.BeginUpdate()
            If ComboClearTF Then
                cboCombo.Items.Clear()
            End If
            If isAllTF Then
                cboCombo.Items.Add(New MyCode("일선택", 0, 1))
            End If
            For i = 1 To 31
                cboCombo.Items.Add(New MyCode(i, i, 0))
            Next
            DF.fnSetComboIdx(cboCombo, Now.Day, 0)
            ' The Integer day is converted to its string form, such as "15", and written into the
            ' combo's text after the index call above.
            cboCombo.Text = Now.Day
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboDay" & ex.Message & vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
        End Try

    End Sub
    ''' <summary>
    ''' Lists hours "00" to "23" as two-character strings used as both text and value. Right("00"
    ''' &amp; i, 2) pads the number: 7 becomes "007" and then "07"; 15 becomes "0015" and then "15".
    ''' Now.ToString("HH") yields the current hour in the same 24-hour, two-digit form, so it
    ''' matches one of these values.
    ''' </summary>
    Public Shared Sub fnSetComboHour(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            For i = 0 To 23
                cboCombo.Items.Add(New MyCode(Right("00" & i, 2), Right("00" & i, 2)))
            Next
            cboCombo.EndUpdate()
            ' Runs after EndUpdate, so the list is complete and redrawn before the current hour is
            ' passed on.
            DF.fnSetComboIdx(cboCombo, Now.ToString("HH"), 0)
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboHour" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Lists minutes in steps of five, "00" to "55": twelve two-character strings padded the same
    ''' way as the hours. "00" starts out selected.
    ''' </summary>
    Public Shared Sub fnSetComboMinute(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            For intIndex = 0 To 55 Step 5
                cboCombo.Items.Add(New MyCode(Right("00" & intIndex, 2), Right("00" & intIndex, 2)))
            Next
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboMinute" & ex.Message & vbCrLf, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the selected year and month into a date range. It returns a MyCode whose first
    ''' argument is the start date and whose second is a two-string array holding the start and the
    ''' first day after the period. All dates use ToShortDateString, so their format follows the
    ''' current culture. For year Y and month 3, the range runs from Y-03-01 to Y-04-01. For month
    ''' 12, AddMonths rolls over to January 1 of Y+1.
    ''' </summary>
    Public Shared Function fnComboDate(ByVal cboComboYear As ComboBox, ByVal cboComboMonth As ComboBox) As MyCode
        Dim DefaultMyCode As New MyCode(Now.ToShortDateString(), {Now.ToShortDateString(), Now.ToShortDateString()})
        Dim StartDate As Date
        Dim EndDate As Date
        Try
            ' Only the exact text "월선택", the leading entry of fnSetComboMonth, selects a whole-year
            ' range; every other text must convert to a month number. A month list built with a
            ' non-empty strMonthName shows text such
            ' as "3" followed by that suffix, which does not convert, so the Date constructor
            ' throws and the error is wrapped.
            If cboComboMonth.Text = "월선택" Then
                ' The year text is converted implicitly to an Integer; an empty or non-numeric
                ' year text throws, and the error is wrapped below.
                StartDate = New Date(cboComboYear.Text, 1, 1)
                ' For a whole-year choice the end is January 1 of the next year, so the pair
                ' covers exactly twelve months.
                EndDate = New Date(cboComboYear.Text, 1, 1).AddYears(1)
            Else
                StartDate = New Date(cboComboYear.Text, cboComboMonth.Text, 1)
                EndDate = New Date(cboComboYear.Text, cboComboMonth.Text, 1).AddMonths(1)
            End If
            ' The end value is the day after the period, not its last day.
            Return New MyCode(StartDate.ToShortDateString, {StartDate.ToShortDateString, EndDate.ToShortDateString})
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnComboDate" & ex.Message & vbCrLf, ex)
        End Try
    End Function
    ''' <summary>
    ''' Offers four period choices whose values are two-element Integer arrays ({0,0}, {0,6},
    ''' {1,-1}, {3,-1}); how the pair is applied is up to the code that reads the selection. 한달 at
    ''' index 2 starts out selected.
    ''' </summary>
    Public Shared Sub fnSetComboDateTerm(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            With cboCombo.Items
                .Add(New MyCode("하루", {0, 0}))
                .Add(New MyCode("일주", {0, 6}))
                .Add(New MyCode("한달", {1, -1}))
                .Add(New MyCode("3개월", {3, -1}))
            End With
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 2
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboDateTerm" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the email-domain list from the SP_Program_EmailDomain_SELECT procedure. The list is
    ''' framed by a 선택 prompt at the start and a 직접입력 entry at the end. Both have empty values; the
    ''' third argument, 1 for 직접입력 and 0 for everything else, is what tells the manual-entry choice
    ''' apart from the prompt. An empty connection string returns at once and leaves the combo as it
    ''' was.
    ''' </summary>
    Public Shared Sub fnSetComboEmailDomain(ByVal cboCombo As ComboBox, ByVal strConnection As String, ByVal strProgramName As String)
        If strConnection.Length = 0 Then Return
        Dim dt As New DataTable
        ' The query runs before the Try block, so its exceptions reach the caller without the
        ' DF_Combo tag.
        dt = DF.fnGetExecProcSELECT(DF_VAR.VAR_IS_DEBUG, strConnection, "", "SP_Program_EmailDomain_SELECT")
        Dim dr As DataRow
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            cboCombo.Items.Add(New MyCode("선택", "", 0)) '코드, 값
            If dt.Rows.Count > 0 Then
                For Each dr In dt.Rows
                    ' The first column of each row is used as both text and value.
                    cboCombo.Items.Add(New MyCode(dr(0), dr(0), 0)) '코드, 값
                Next
            End If
            ' Added after all database rows, so the manual-entry choice is always last however
            ' many domains are returned.
            cboCombo.Items.Add(New MyCode("직접입력", "", 1))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0

        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboEmailDomain" & ex.Message & vbCrLf, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Lists capital letters A to Z, each letter used as both text and value, and selects A.
    ''' </summary>
    Public Shared Sub fnSetcomboAtoZ(ByVal cboCombo As ComboBox)
        cboCombo.Items.Clear()
        cboCombo.Items.Add(New MyCode("A", "A")) '코드, 값
        cboCombo.Items.Add(New MyCode("B", "B")) '코드, 값
        cboCombo.Items.Add(New MyCode("C", "C")) '코드, 값
        cboCombo.Items.Add(New MyCode("D", "D")) '코드, 값
        cboCombo.Items.Add(New MyCode("E", "E")) '코드, 값
        cboCombo.Items.Add(New MyCode("F", "F")) '코드, 값
        cboCombo.Items.Add(New MyCode("G", "G")) '코드, 값
        cboCombo.Items.Add(New MyCode("H", "H")) '코드, 값
        cboCombo.Items.Add(New MyCode("I", "I")) '코드, 값
        cboCombo.Items.Add(New MyCode("J", "J")) '코드, 값
        cboCombo.Items.Add(New MyCode("K", "K")) '코드, 값
        cboCombo.Items.Add(New MyCode("L", "L")) '코드, 값
        cboCombo.Items.Add(New MyCode("M", "M")) '코드, 값
        cboCombo.Items.Add(New MyCode("N", "N")) '코드, 값
        cboCombo.Items.Add(New MyCode("O", "O")) '코드, 값
        cboCombo.Items.Add(New MyCode("P", "P")) '코드, 값
        cboCombo.Items.Add(New MyCode("Q", "Q")) '코드, 값
        cboCombo.Items.Add(New MyCode("R", "R")) '코드, 값
        cboCombo.Items.Add(New MyCode("S", "S")) '코드, 값
        cboCombo.Items.Add(New MyCode("T", "T")) '코드, 값
        cboCombo.Items.Add(New MyCode("U", "U")) '코드, 값
        cboCombo.Items.Add(New MyCode("V", "V")) '코드, 값
        cboCombo.Items.Add(New MyCode("W", "W")) '코드, 값
        cboCombo.Items.Add(New MyCode("X", "X")) '코드, 값
        cboCombo.Items.Add(New MyCode("Y", "Y")) '코드, 값
        cboCombo.Items.Add(New MyCode("Z", "Z")) '코드, 값

        cboCombo.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Lists serial ports, optionally led by 사용안함 with value 0. When blnHaveOlnyTF is set, it uses
    ''' the port names found on the machine, and the value is the name with "COM" removed, as a
    ''' string: "COM3" gives "3". Otherwise it lists Com1 to Com30 with Integer values 1 to 30, so
    ''' the value type depends on the flag.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPort(ByVal cboCombo As ComboBox, _
                                           Optional ByVal blnNonTF As Boolean = True, _
                                           Optional ByVal blnHaveOlnyTF As Boolean = True)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            If blnNonTF Then
                cboCombo.Items.Add(New MyCode("사용안함", 0, ""))
            End If
            If blnHaveOlnyTF Then
                For Each _SerialPort In My.Computer.Ports.SerialPortNames
                    ' Replace is case-sensitive, so a port name without an uppercase "COM" is kept
                    ' whole as its value.
                    cboCombo.Items.Add(New MyCode(_SerialPort, _SerialPort.Replace("COM", ""), _SerialPort))
                Next
            Else
                For i = 1 To 30
                    cboCombo.Items.Add(New MyCode("Com" & i, i, "Com" & i))
                Next
            End If
            cboCombo.EndUpdate()
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPort" & ex.Message & vbCrLf, ex)
        Finally
            ' Runs in Finally, even after a rethrown error. With blnNonTF off and no ports
            ' present, the combo is left empty and disabled.
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Lists baud rates shown with thousands separators, with plain Integer values: "9,600" carries
    ''' 9600.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPortSpeed(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            cboCombo.Items.Add(New MyCode("75", 75))
            cboCombo.Items.Add(New MyCode("110", 110))
            cboCombo.Items.Add(New MyCode("134", 134))
            cboCombo.Items.Add(New MyCode("150", 150))
            cboCombo.Items.Add(New MyCode("300", 300))
            cboCombo.Items.Add(New MyCode("600", 600))
            cboCombo.Items.Add(New MyCode("1,200", 1200))
            cboCombo.Items.Add(New MyCode("1,800", 1800))
            cboCombo.Items.Add(New MyCode("2,400", 2400))
            cboCombo.Items.Add(New MyCode("3,600", 3600))
            cboCombo.Items.Add(New MyCode("4,800", 4800))
            cboCombo.Items.Add(New MyCode("7,200", 7200))
            cboCombo.Items.Add(New MyCode("9,600", 9600))
            cboCombo.Items.Add(New MyCode("14,400", 14400))
            cboCombo.Items.Add(New MyCode("19,200", 19200))
            cboCombo.Items.Add(New MyCode("38,400", 38400))
            cboCombo.Items.Add(New MyCode("57,600", 57600))
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPortSpeed" & ex.Message & vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                ' Index 12 is the thirteenth entry, 9,600, counting from 75 at index 0; adding or
                ' removing a rate above it changes which rate is the default.
                cboCombo.SelectedIndex = 12
            Else
                cboCombo.Enabled = False
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Lists data-bit counts from 8 down to 1, with the count as an Integer value, so 8Bit at index
    ''' 0 is the default.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPortDataBit(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            cboCombo.Items.Add(New MyCode("8Bit", 8))
            cboCombo.Items.Add(New MyCode("7Bit", 7))
            cboCombo.Items.Add(New MyCode("6Bit", 6))
            cboCombo.Items.Add(New MyCode("5Bit", 5))
            cboCombo.Items.Add(New MyCode("4Bit", 4))
            cboCombo.Items.Add(New MyCode("3Bit", 3))
            cboCombo.Items.Add(New MyCode("2Bit", 2))
            cboCombo.Items.Add(New MyCode("1Bit", 1))
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPortDataBit" & ex.Message & vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Handshake choices carry System.IO.Ports.Handshake values, and each text is the enum member's
    ''' name; None is the default.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPortHandshake(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()

            cboCombo.Items.Add(New MyCode("None", System.IO.Ports.Handshake.None))
            cboCombo.Items.Add(New MyCode("RequestToSend", System.IO.Ports.Handshake.RequestToSend))
            cboCombo.Items.Add(New MyCode("RequestToSendXOnXOff", System.IO.Ports.Handshake.RequestToSendXOnXOff))
            cboCombo.Items.Add(New MyCode("XOnXOff", System.IO.Ports.Handshake.XOnXOff))
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPortHandshake" & ex.Message & vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Parity choices show a Korean label with the English name in parentheses and carry
    ''' System.IO.Ports.Parity values; None is the default.
    ''' </summary>
    Public Shared Sub fnSetComboSerialPortParity(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            cboCombo.Items.Add(New MyCode("없음(None)", System.IO.Ports.Parity.None))
            cboCombo.Items.Add(New MyCode("홀수(Odd)", System.IO.Ports.Parity.Odd))
            cboCombo.Items.Add(New MyCode("짝수(Even)", System.IO.Ports.Parity.Even))
            cboCombo.Items.Add(New MyCode("공백(Space)", System.IO.Ports.Parity.Space))
            cboCombo.Items.Add(New MyCode("마크(Mark)", System.IO.Ports.Parity.Mark))
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialPortParity" & ex.Message & vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Stop-bit choices carry System.IO.Ports.StopBits values.
    ''' </summary>
    Public Shared Sub fnSetComboSerialStopBits(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            cboCombo.Items.Add(New MyCode("없음(None)", System.IO.Ports.StopBits.None))
            cboCombo.Items.Add(New MyCode("1", System.IO.Ports.StopBits.One))
            cboCombo.Items.Add(New MyCode("1.5", System.IO.Ports.StopBits.OnePointFive))
            cboCombo.Items.Add(New MyCode("2", System.IO.Ports.StopBits.Two))
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboSerialStopBits" & ex.Message & vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                ' Index 1 selects StopBits.One, so the None entry at index 0 is listed but not the
                ' default.
                cboCombo.SelectedIndex = 1
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Lists installed printers, each name used as both text and value, optionally after a 사용안함
    ''' entry with an empty value. It preselects the printer named by a fresh PrintDocument's
    ''' PrinterSettings, which is the system default printer.
    ''' </summary>
    Public Shared Sub fnSetComboPrinter(ByVal cboCombo As ComboBox, _
                                        Optional ByVal blnNonTF As Boolean = True)

        Dim Print_A4 As New System.Drawing.Printing.PrintDocument
        Dim intIndex As Integer = 0
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            ' Widens the drop-down list beyond the box so long printer names stay readable.
            cboCombo.DropDownWidth = 250
            If blnNonTF Then
                cboCombo.Items.Add(New MyCode("사용안함", ""))
            End If
            For Each _Printer As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                cboCombo.Items.Add(New MyCode(_Printer, _Printer))
                If Print_A4.PrinterSettings.PrinterName = _Printer Then
                    ' Stores the count right after the match is added, so intIndex is the 1-based
                    ' position of the default printer; Finally subtracts one.
                    intIndex = cboCombo.Items.Count
                End If
            Next
            cboCombo.EndUpdate()
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboPrinter" & ex.Message & vbCrLf, ex)
        Finally
            If cboCombo.Items.Count > 0 Then
                ' Example: with 사용안함 present and the default printer second among those installed,
                ' the count after adding it is 3, so index 2 is that printer. If no name matches,
                ' intIndex stays 0 and the index becomes -1, meaning no selection.
                cboCombo.SelectedIndex = intIndex - 1
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' SMS type filter: the SMS구분 prompt with an empty value is always present and selected,
    ''' followed by the S, L and M codes.
    ''' </summary>
    Public Shared Sub fnSetComboSmsMsgDiv(ByVal cboCombo As ComboBox)
        cboCombo.Items.Clear()
        cboCombo.Items.Add(New MyCode("SMS구분", ""))
        cboCombo.Items.Add(New MyCode("SMS", "S"))
        cboCombo.Items.Add(New MyCode("LMS", "L"))
        cboCombo.Items.Add(New MyCode("MMS", "M"))
        cboCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Send-result filter that always includes its prompt: 2 for the prompt, 1 for success, 0 for
    ''' failure.
    ''' </summary>
    Public Shared Sub fnSetComboSmsResult(ByVal cboCombo As ComboBox)
        cboCombo.Items.Clear()
        cboCombo.Items.Add(New MyCode("전송 결과", 2))
        cboCombo.Items.Add(New MyCode("성공", 1))
        cboCombo.Items.Add(New MyCode("실패", 0))
        cboCombo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Usage filter: 1 for 사용, 0 for 미사용, and 2 for the optional 모든사용 entry covering both.
    ''' </summary>
    Public Shared Sub fnSetComboUseTF(ByVal cboCombo As ComboBox, ByVal isAllTF As Boolean)
        cboCombo.Items.Clear()
        If isAllTF Then
            cboCombo.Items.Add(New MyCode("모든사용", 2))
        End If
        cboCombo.Items.Add(New MyCode("사용", 1))
        cboCombo.Items.Add(New MyCode("미사용", 0))
        cboCombo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Lists only font families that support the Regular style, each name used as both text and
    ''' value, and selects the first one returned by FontFamily.Families. An empty result disables
    ''' the combo.
    ''' </summary>
    Public Shared Sub fnSetComboFont(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            For Each _FontFamily As System.Drawing.FontFamily In System.Drawing.FontFamily.Families
                If _FontFamily.IsStyleAvailable(Drawing.FontStyle.Regular) Then
                    cboCombo.Items.Add(New MyCode(_FontFamily.Name, _FontFamily.Name))
                End If
            Next
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboFont" & ex.Message & vbCrLf, ex)
        Finally
            cboCombo.EndUpdate()
            If cboCombo.Items.Count > 0 Then
                cboCombo.SelectedIndex = 0
            Else
                cboCombo.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Priority choices carry the strings "3", "2" and "1" for 보통, 우선 and 긴급, listed in that order,
    ''' with an optional prompt that has an empty value. Any exception here is caught and discarded,
    ''' so the caller gets no error even if the combo was left partly filled.
    ''' </summary>
    Public Shared Sub fnSetComboJobRequestLevel(ByVal cboCombo As ComboBox, ByVal isAll As Boolean)
        Try
            If isAll = True Then
                fnSetComboMenual(cboCombo, _
                                 New MyCode("우선순위", ""), _
                                 New MyCode("보통", "3"), _
                                 New MyCode("우선", "2"), _
                                 New MyCode("긴급", "1"))
            Else
                fnSetComboMenual(cboCombo, _
                                 New MyCode("보통", "3"), _
                                 New MyCode("우선", "2"), _
                                 New MyCode("긴급", "1"))
            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Request states carry letters A to E in the order shown, with an optional 상태 prompt that has
    ''' an empty value. As in fnSetComboJobRequestLevel, any exception is discarded.
    ''' </summary>
    Public Shared Sub fnSetComboJobRequestStatus(ByVal cboCombo As ComboBox, ByVal isAll As Boolean)
        Try
            If isAll = True Then
                fnSetComboMenual(cboCombo, _
                                 New MyCode("상태", ""), _
                                 New MyCode("접수", "A"), _
                                 New MyCode("업데이트예정", "B"), _
                                 New MyCode("테스트요청", "C"), _
                                 New MyCode("완료", "D"), _
                                 New MyCode("보류", "E"))
            Else
                fnSetComboMenual(cboCombo, _
                                 New MyCode("접수", "A"), _
                                 New MyCode("업데이트예정", "B"), _
                                 New MyCode("테스트요청", "C"), _
                                 New MyCode("완료", "D"), _
                                 New MyCode("보류", "E"))
            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Request types carry A for 오류, B for 문의 and C for 기능개선, with an optional prompt that has an
    ''' empty value. Errors are discarded here too.
    ''' </summary>
    Public Shared Sub fnSetComboJobRequestDiv(ByVal cboCombo As ComboBox, ByVal isAll As Boolean)
        Try
            If isAll = True Then
                fnSetComboMenual(cboCombo, _
                                 New MyCode("요청구분", ""), _
                                 New MyCode("오류", "A"), _
                                 New MyCode("문의", "B"), _
                                 New MyCode("기능개선", "C"))
            Else
                fnSetComboMenual(cboCombo, _
                                 New MyCode("오류", "A"), _
                                 New MyCode("문의", "B"), _
                                 New MyCode("기능개선", "C"))
            End If
        Catch ex As Exception
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Company states carry the letters A, N and E. There is no Try here, so an error wrapped by
    ''' fnSetComboMenual reaches the caller.
    ''' </summary>
    Public Shared Sub fnSetComboCompanyStatus(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean)
        If AllTF Then
            fnSetComboMenual(TargetCombo, _
                             New MyCode("사용상태", ""), _
                             New MyCode("정상", "A"), _
                             New MyCode("신규", "N"), _
                             New MyCode("종료", "E"))
        Else
            fnSetComboMenual(TargetCombo, _
                             New MyCode("정상", "A"), _
                             New MyCode("신규", "N"), _
                             New MyCode("종료", "E"))
        End If

    End Sub
    ''' <summary>
    ''' Business types carry A, B and C in display order; the optional 사업자구분 prompt has an empty
    ''' value.
    ''' </summary>
    Public Shared Sub fnSetComboCompanyDIv(ByVal TargetCombo As ComboBox, ByVal AllTF As Boolean)
        If AllTF Then
            fnSetComboMenual(TargetCombo, _
                             New MyCode("사업자구분", ""), _
                             New MyCode("개인사업자", "A"), _
                             New MyCode("법인사업자", "B"), _
                             New MyCode("개인사용자", "C"))
        Else
            fnSetComboMenual(TargetCombo, _
                             New MyCode("개인사업자", "A"), _
                             New MyCode("법인사업자", "B"), _
                             New MyCode("개인사용자", "C"))
        End If

    End Sub
    ''' <summary>
    ''' Job types carry Integers 1 to 7, and the optional 모든작업 entry uses 0, so a value of 0 stands
    ''' for all types.
    ''' </summary>
    Public Shared Sub fnSetComboJobDiv(ByVal TargetCombo As ComboBox, _
                                       ByVal AllTF As Boolean)

        If AllTF Then
            fnSetComboMenual(TargetCombo, _
                                         New MyCode("모든작업", 0), _
                                         New MyCode("조회", 1), _
                                         New MyCode("실행", 2), _
                                         New MyCode("입력", 3), _
                                         New MyCode("수정", 4), _
                                         New MyCode("삭제", 5), _
                                         New MyCode("출력", 6), _
                                         New MyCode("창", 7))
        Else
            fnSetComboMenual(TargetCombo, _
                             New MyCode("조회", 1), _
                             New MyCode("실행", 2), _
                             New MyCode("입력", 3), _
                             New MyCode("수정", 4), _
                             New MyCode("삭제", 5), _
                             New MyCode("출력", 6), _
                             New MyCode("창", 7))
        End If

    End Sub
    ''' <summary>
    ''' Runs the stored procedure Proc with the given parameters and adds one item per row. Each
    ''' item's text is the row's second column, and its value is the whole DataRow, so a handler can
    ''' read any column of the chosen row. When strAllText has any characters, a leading entry is
    ''' added with AllTextValue in both value positions. The DataTable is returned for further use.
    ''' The combo ends enabled with index 0 selected, or disabled when it holds no items.
    ''' </summary>
    Public Shared Function fnSetComboAuto(ByVal blnDedugTF As Boolean, _
                               ByVal blnAdminTF As Boolean, _
                               ByVal strProgram As String, _
                               ByVal strVersion As String, _
                               ByVal ConnectionString As String, _
                               ByVal TargetCombo As ComboBox, _
                               ByVal strAllText As String, _
                               ByVal AllTextValue As Object, _
                               ByVal Proc As String, _
                               ByVal ParamArray pa() As SqlParameter) As DataTable
        Dim dt As New DataTable
        Dim dr As DataRow
        Try
            ' The "fnSetAutoCombo" string is passed on to the query helper along with the debug
            ' flag, procedure name and parameters.
            dt = DF.fnGetExecProcSELECT(blnDedugTF, ConnectionString, "fnSetAutoCombo", Proc, pa)
            TargetCombo.BeginUpdate()
            TargetCombo.Items.Clear()
            If strAllText.Length > 0 Then
                TargetCombo.Items.Add(New MyCode(strAllText, AllTextValue, AllTextValue))
            End If
            If dt.Rows.Count > 0 Then
                For Each dr In dt.Rows
                    ' Column index 1 must exist; a result with a single column throws here, and
                    ' the error is wrapped below.
                    TargetCombo.Items.Add(New MyCode(dr(1).ToString, dr))
                    ' Gives 13 pixels per character. The width only grows from its current value,
                    ' so a width set by an earlier call carries over when the new texts are
                    ' shorter.
                    If TargetCombo.DropDownWidth < dr(1).ToString.Length * 13 Then
                        TargetCombo.DropDownWidth = dr(1).ToString.Length * 13
                    End If
                Next
                ' Example: a longest text of 20 characters gives 260; with a box 300 wide, the
                ' list becomes 300. At 40 characters, 520 is over both the box width and 400, so
                ' it is capped at 400, even when that is narrower than a box wider than 400.
                If TargetCombo.DropDownWidth < TargetCombo.Width Then
                    TargetCombo.DropDownWidth = TargetCombo.Width
                ElseIf TargetCombo.DropDownWidth > TargetCombo.Width And TargetCombo.DropDownWidth > 400 Then
                    TargetCombo.DropDownWidth = 400
                End If
            End If
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboAuto" & ex.Message & vbCrLf, ex)
        Finally
            ' Finally restores redraw on every path, including a failed query that is rethrown.
            TargetCombo.EndUpdate()
        End Try
        ' This step and the enable step below run only when no exception escaped.
        If TargetCombo.Items.Count > 0 Then
            TargetCombo.SelectedIndex = 0
        End If
        If TargetCombo.Items.Count = 0 Then
            TargetCombo.Enabled = False
        Else
            TargetCombo.Enabled = True
        End If
        Return dt
    End Function
    ''' <summary>
    ''' Convenience overload that always clears the combo before adding the given items.
    ''' </summary>
    Public Shared Sub fnSetComboMenual(ByVal cboCombo As ComboBox, ByVal ParamArray codeItem As MyCode())
        fnSetComboMenual(cboCombo, True, codeItem)
    End Sub
    ''' <summary>
    ''' Adds the items in order and selects index 0. With blnClearTF False, the items are appended,
    ''' and index 0 is then the first item already in the combo, not the first one passed. If the
    ''' combo ends up empty, setting index 0 throws ArgumentOutOfRangeException, which is wrapped
    ''' with this method's tag.
    ''' </summary>
    Public Shared Sub fnSetComboMenual(ByVal cboCombo As ComboBox, ByVal blnClearTF As Boolean, ByVal ParamArray codeItem As MyCode())
        Try
            cboCombo.BeginUpdate()
            If blnClearTF Then
                cboCombo.Items.Clear()
            End If
            ' AddRange keeps the order of the argument list, so the order of the MyCode arguments
            ' in each caller is the display order.
            cboCombo.Items.AddRange(codeItem)
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF_Combo:fnSetComboMenual" & ex.Message & vbCrLf, ex)
        End Try

    End Sub
End Class
