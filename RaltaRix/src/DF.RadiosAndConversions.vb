' Binds WinForms controls to data by a naming rule. A control's name minus its first three
' characters is both the column name and the stored-procedure parameter name. For radio buttons,
' the text after the underscore is the value the button stands for. Each fnSetTextFromDataRow
' overload works in one of two directions, chosen by the row argument: given a DataRow it copies
' that column into the control and returns Nothing, and given Nothing it returns a SqlParameter
' built from the control's current value, so one list of calls can both load and save a record.
' The radio helpers read, set or describe the checked button, either from an explicit button list
' or by scanning a Panel's children, and the file ends with standalone conversions for launching a
' file, parsing color text and turning a Jumin string or birth year into an age and back.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Drawing


Partial Public Class DF


    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As NumericUpDown) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                txtTarget.Value = CDec(dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString))
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, txtTarget.Value)
            End If
        Catch ex As Exception
            ' Any failure, including a name shorter than three characters or a missing column, is
            ' rethrown with the control name on a new line and the original kept as
            ' InnerException; the other overloads follow the same pattern.
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Loading writes the column's ToString into Text, so DBNull shows as an empty label. Saving
    ''' sends Text as a string parameter.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As Label) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, txtTarget.Text)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Buttons are named prefix+column, an underscore, then the value, so rdoGender_M and
    ''' rdoGender_F both map to column Gender. The whole group is passed as one ParamArray, and the
    ''' parameter name is taken from the first button.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal ParamArray rdoTarget() As RadioButton) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                For Each rdoitem As RadioButton In rdoTarget
                    ' The comparison ignores case. Each button is set checked or unchecked in
                    ' order, and the loop stops at the first match, so buttons after it are left
                    ' as they were. With column value "f", rdoGender_M is unchecked and
                    ' rdoGender_F is checked.
                    rdoitem.Checked = dritem(rdoitem.Name.Split("_")(0).Substring(3, rdoitem.Name.Split("_")(0).Length - 3)).ToString.ToUpper _
                                      = rdoitem.Name.Split("_")(1).ToUpper
                    If rdoitem.Checked = True Then Exit For
                Next
                Return Nothing
            Else
                ' When saving, a suffix of TRUE or FALSE in any case becomes a Boolean parameter,
                ' and any other suffix is sent as the string itself. With no button checked, the
                ' parameter value is an empty string.
                Dim strValue As String = "", blnValueCheck As Boolean = False, blnTrueFalse As Boolean = False
                For Each rdoitem As RadioButton In rdoTarget
                    If rdoitem.Checked = True Then
                        strValue = rdoitem.Name.Split("_")(1)
                        If strValue.ToUpper = "TRUE" Then
                            blnValueCheck = True
                            blnTrueFalse = True
                        ElseIf strValue.ToUpper = "FALSE" Then
                            blnValueCheck = True
                            blnTrueFalse = False
                        End If
                        Exit For
                    End If
                Next
                If blnValueCheck = True Then
                    Return New SqlParameter("@" & rdoTarget(0).Name.Split("_")(0).Substring(3, rdoTarget(0).Name.Split("_")(0).Length - 3).ToString, blnTrueFalse)
                Else
                    Return New SqlParameter("@" & rdoTarget(0).Name.Split("_")(0).Substring(3, rdoTarget(0).Name.Split("_")(0).Length - 3).ToString, strValue)
                End If

            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget(0).Name, ex)
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Uses the same rule as the saving branch above but returns the value instead of a parameter:
    ''' a Boolean for a _True/_False button, otherwise the suffix string, or "" when nothing is
    ''' checked. For example, a checked rdoPaid_True returns True and a checked rdoType_A returns
    ''' "A".
    ''' </summary>
    Public Shared Function fnGetRadioValue(ByVal ParamArray rdoTarget() As RadioButton) As Object
        Try
            Dim strValue As String = "", blnValueCheck As Boolean = False, blnTrueFalse As Boolean = False
            For Each rdoitem As RadioButton In rdoTarget
                If rdoitem.Checked = True Then
                    strValue = rdoitem.Name.Split("_")(1)
                    If strValue.ToUpper = "TRUE" Then
                        blnValueCheck = True
                        blnTrueFalse = True
                    ElseIf strValue.ToUpper = "FALSE" Then
                        blnValueCheck = True
                        blnTrueFalse = False
                    End If
                    Exit For
                End If
            Next
            If blnValueCheck = True Then
                Return blnTrueFalse
            Else
                Return strValue
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget(0).Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Scans only the panel's direct children, in Controls order; nested containers are not
    ''' searched.
    ''' </summary>
    Public Shared Function fnGetRadioValue(ByVal rdoTarget As Panel) As Object
        Try
            Dim strValue As String = "", blnValueCheck As Boolean = False, blnTrueFalse As Boolean = False
            For Each rdoitem As Control In rdoTarget.Controls
                ' Type.Name carries no namespace, so the split leaves the whole name. Only
                ' controls whose runtime type is named exactly RadioButton, in any case, count, so
                ' a subclass with another type name is skipped.
                If rdoitem.GetType.Name.ToUpper.Split(".")(rdoitem.GetType.Name.ToUpper.Split(".").Length - 1) = "RADIOBUTTON" Then
                    If CType(rdoitem, RadioButton).Checked = True Then
                        strValue = rdoitem.Name.Split("_")(1)
                        If strValue.ToUpper = "TRUE" Then
                            blnValueCheck = True
                            blnTrueFalse = True
                        ElseIf strValue.ToUpper = "FALSE" Then
                            blnValueCheck = True
                            blnTrueFalse = False
                        End If
                        Exit For
                    End If
                End If
            Next
            If blnValueCheck = True Then
                Return blnTrueFalse
            Else
                Return strValue
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget.Name, ex)
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Checks the first button whose suffix equals strValue exactly, case included. No button is
    ''' unchecked here, and with no match nothing changes.
    ''' </summary>
    Public Shared Sub fnSetRadioValue(ByVal strValue As String, ByVal ParamArray rdoTarget() As RadioButton)
        Try

            For Each rdoitem As RadioButton In rdoTarget
                If strValue = rdoitem.Name.Split("_")(1) Then
                    rdoitem.Checked = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget(0).Name, ex)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the array version, this comparison ignores case, so "m" checks rdoGender_M.
    ''' </summary>
    Public Shared Sub fnSetRadioValue(ByVal strValue As String, ByVal rdoTarget As Panel)
        Try

            For Each rdoitem As Control In rdoTarget.Controls
                If rdoitem.GetType.Name.ToUpper.Split(".")(rdoitem.GetType.Name.ToUpper.Split(".").Length - 1) = "RADIOBUTTON" Then
                    If strValue.ToUpper = CType(rdoitem, RadioButton).Name.Split("_")(1).ToUpper Then
                        CType(rdoitem, RadioButton).Checked = True
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget.Name, ex)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Returns the display Text of the first checked button rather than its name suffix, or "" when
    ''' none is checked.
    ''' </summary>
    Public Shared Function fnGetRadioText(ByVal ParamArray rdoTarget() As RadioButton) As String
        Try
            Dim strValue As String = ""
            For Each rdoitem As RadioButton In rdoTarget
                If rdoitem.Checked = True Then
                    strValue = rdoitem.Text
                    Exit For
                End If
            Next

            Return strValue
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget(0).Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Same lookup over a panel's children, using the type-name filter of the Panel version of
    ''' fnGetRadioValue.
    ''' </summary>
    Public Shared Function fnGetRadioText(ByVal rdoTarget As Panel) As String
        Try
            Dim strValue As String = ""
            For Each rdoitem As Control In rdoTarget.Controls
                If rdoitem.GetType.Name.ToUpper.Split(".")(rdoitem.GetType.Name.ToUpper.Split(".").Length - 1) = "RADIOBUTTON" Then
                    If CType(rdoitem, RadioButton).Checked = True Then
                        strValue = CType(rdoitem, RadioButton).Text
                        Exit For
                    End If
                End If
            Next

            Return strValue
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & rdoTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Loading upper-cases the column text and maps it to a check state: FALSE, 0 and empty (which
    ''' covers DBNull) uncheck, and anything else, such as TRUE, 1 or Y, checks. Saving sends
    ''' Checked as a Boolean.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal chkTarget As CheckBox) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                Select Case dritem(chkTarget.Name.Substring(3, chkTarget.Name.Length - 3).ToString).ToString.ToUpper()
                    Case "FALSE", "0", ""
                        chkTarget.Checked = False
                    Case Else
                        chkTarget.Checked = True
                End Select
                Return Nothing
            Else
                Return New SqlParameter("@" & chkTarget.Name.Substring(3, chkTarget.Name.Length - 3).ToString, chkTarget.Checked)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & chkTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Loading writes the column text into Text, but saving sends fnGetOnlyNumber instead of Text,
    ''' so the two directions do not use the same property.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As PriviNixPhoneValue) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, txtTarget.fnGetOnlyNumber)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Plain text round-trip: Text is written on load and sent on save.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As PriviNixJumin) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, txtTarget.Text)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Same Text round-trip as the PriviNixJumin overload.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As PriviNixEmailValue) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, txtTarget.Text)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' fnSetColorArge is assigned on load and read on save. The column goes through ToString and
    ''' then CInt, so a DBNull column becomes an empty string, fails the conversion and is rethrown.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As PriviNixColorSelecter) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                txtTarget.fnSetColorArge = CInt(dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString)
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, txtTarget.fnSetColorArge)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Identical to the PriviNixColorSelecter overload, for the second selector type.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As PriviNixColorSelecter2) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                txtTarget.fnSetColorArge = CInt(dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString)
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, txtTarget.fnSetColorArge)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & txtTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Shorthand for the overload below with code index 0.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal cboTarget As ComboBox) As SqlParameter
        Return fnSetTextFromDataRow(dritem, cboTarget, 0)
    End Function

    ''' <summary>
    ''' Loading hands the column text and intCodeIndex to fnSetComboIdx to pick the item. Saving
    ''' sends element intCodeIndex of what MyCode.fnCtype returns for the combo, so the same index
    ''' governs both directions.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal cboTarget As ComboBox, ByVal intCodeIndex As Integer) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                Call fnSetComboIdx(cboTarget, dritem(cboTarget.Name.Substring(3, cboTarget.Name.Length - 3)).ToString, intCodeIndex)
                Return Nothing
            Else
                Return New SqlParameter("@" & cboTarget.Name.Substring(3, cboTarget.Name.Length - 3).ToString, MyCode.fnCtype(cboTarget)(intCodeIndex))
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & cboTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Loading assigns the picker only when the column text parses as a date, so DBNull or bad text
    ''' leaves the current value in place. Saving sends Value as a DateTime parameter.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal dtpTarget As DateTimePicker) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                If IsDate(dritem(dtpTarget.Name.Substring(3, dtpTarget.Name.Length - 3).ToString).ToString) = True Then
                    dtpTarget.Value = CDate(dritem(dtpTarget.Name.Substring(3, dtpTarget.Name.Length - 3).ToString).ToString)
                End If
                Return Nothing
            Else
                Return New SqlParameter("@" & dtpTarget.Name.Substring(3, dtpTarget.Name.Length - 3).ToString, dtpTarget.Value)
            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & dtpTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Ignores the control name and always uses the fixed columns StartDate and EndDate. Loading
    ''' sets both ends at once, but saving returns one parameter per call, chosen by blnStartDateTF,
    ''' so a caller needing both calls it with True and again with False. A DBNull in either column
    ''' fails CDate and is rethrown.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal dtpTarget As PriviNixDateTermPicker, ByVal blnStartDateTF As Boolean) As SqlParameter
        Try
            If dritem IsNot Nothing Then
                dtpTarget.fnSetStartDate = CDate(dritem("StartDate"))
                dtpTarget.fnSetEndDate = CDate(dritem("EndDate"))
                Return Nothing
            Else
                If blnStartDateTF = True Then
                    Return New SqlParameter("@StartDate", dtpTarget.fnGetStartDate)
                Else
                    Return New SqlParameter("@EndDate", dtpTarget.fnGetEndDate)
                End If

            End If
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & vbNewLine & dtpTarget.Name, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when strPath is an existing file. Otherwise it still tries Process.Start
    ''' and swallows any error, so False does not mean nothing was started. An error while starting
    ''' an existing file is not caught and reaches the caller.
    ''' </summary>
    Public Shared Function fnRunFile(ByVal strPath As String, Optional ByVal strArg As String = "") As Boolean
        If IO.File.Exists(strPath) = True Then
            Process.Start(strPath, strArg)
            Return True
        Else
            Try
                Process.Start(strPath, strArg)
            Catch ex As Exception

            End Try
            Return False
        End If
    End Function

    ''' <summary>
    ''' Parses either "r,g,b" decimal text or "#RRGGBB" hex and falls back to Black for anything
    ''' else.
    ''' </summary>
    Public Shared Function fnConvertColor(ByVal value As String) As Color
        Dim semi As System.Drawing.Color = Color.Black
        Try
            ' The three parts are passed as strings and converted to Integer implicitly, so
            ' "255,128,0" gives R=255, G=128, B=0. A part outside 0..255, such as "300,0,0", makes
            ' FromArgb throw, and the empty catch leaves Black.
            If value.Split(",").Length = 3 Then
                If IsNumeric(value.Split(",")(0)) And IsNumeric(value.Split(",")(1)) And IsNumeric(value.Split(",")(2)) Then
                    semi = System.Drawing.Color.FromArgb(value.Split(",")(0), value.Split(",")(1), value.Split(",")(2))
                End If
            ElseIf value.Substring(0, 1) = "#" And value.Length = 7 Then
                semi = System.Drawing.Color.FromArgb("&H" & value.Substring(1, 2), "&H" & value.Substring(3, 2), "&H" & value.Substring(5, 2))
            End If
        Catch ex As Exception
        End Try
        Return semi
    End Function

    ''' <summary>
    ''' Dashes are removed first. With more than six characters the seventh decides the century,
    ''' with exactly six the century is guessed from the reference year, and anything shorter gives
    ''' 0. Unlike fnConvertBirthToAge there is no +1, so the result is the plain year difference; an
    ''' intNowYear of 0 means the current year.
    ''' </summary>
    Public Shared Function fnConvertJuminToAge(ByVal strJumin As String, Optional ByVal intNowYear As Integer = 0) As Integer
        Dim intAge As Integer = 0
        Dim strBirthYear As String, strJuminNum As String

        Try
            If intNowYear = 0 Then
                intNowYear = Now.Year
            End If

            strBirthYear = Right(CStr(intNowYear), 2)

            strJuminNum = strJumin
            strJuminNum = strJuminNum.Replace("-", "")

            If strJuminNum.Length > 6 Then
                '주민번호에서 년도만 구한다.
                Select Case strJuminNum.Substring(6, 1)
                    Case "1", "2"
                        ' The two-digit year is read from the original strJumin, not the
                        ' dash-stripped copy. For "900101-1234567" with reference 2024, the
                        ' seventh digit is 1, giving 1990 and age 34.
                        strBirthYear = "19" & strJumin.Substring(0, 2)
                    Case "3", "4"
                        strBirthYear = "20" & strJumin.Substring(0, 2)
                    Case Else
                        strBirthYear = strJumin.Substring(0, 2)
                        ' For any other seventh digit the century is guessed: years up to the last
                        ' two digits of the reference year go to the 2000s and later ones to the
                        ' 1900s.
                        If 1900 + CInt(strBirthYear) <= intNowYear - 100 Then
                            strBirthYear = "20" & strBirthYear
                        Else
                            strBirthYear = "19" & strBirthYear
                        End If
                End Select

                intAge = intNowYear - CInt(strBirthYear)

            ElseIf strJuminNum.Length = 6 Then
                strBirthYear = strJumin.Substring(0, 2)
                If 1900 + CInt(strBirthYear) <= intNowYear - 100 Then
                    strBirthYear = "20" & strBirthYear
                Else
                    strBirthYear = "19" & strBirthYear
                End If

                intAge = intNowYear - CInt(strBirthYear)

            Else
                intAge = 0
            End If

            Return intAge

        Catch ex As Exception
        End Try

        ' A non-numeric year fails CInt before intAge is assigned, so the function returns 0
        ' through the catch.
        Return intAge

    End Function

    ''' <summary>
    ''' Counts the birth year itself as age 1, so a birth year of 1990 with reference 2024 gives 35.
    ''' A birth year later than the reference clamps to 0, and an intNowYear of 0 means the current
    ''' year.
    ''' </summary>
    Public Shared Function fnConvertBirthToAge(ByVal intBrithYear As Integer, Optional ByVal intNowYear As Integer = 0) As Integer
        Dim intAge As Integer = 0

        Try
            If intNowYear = 0 Then
                intNowYear = Now.Year
            End If

            intAge = intNowYear - intBrithYear + 1
            If intAge < 0 Then intAge = 0
        Catch ex As Exception
        End Try
        Return intAge
    End Function

    ''' <summary>
    ''' Inverse of fnConvertBirthToAge with the same +1 rule: age 35 in 2024 gives 1990, which
    ''' converts back to 35. An age above the reference year plus one would give a negative year,
    ''' which clamps to 0.
    ''' </summary>
    Public Shared Function fnConvertAgeToBirthYear(ByVal intAge As Integer, Optional ByVal intNowYear As Integer = 0) As Integer
        Dim intBrithYear As Integer = 0

        Try
            If intNowYear = 0 Then
                intNowYear = Now.Year
            End If

            intBrithYear = intNowYear - intAge + 1
            If intBrithYear < 0 Then intBrithYear = 0

        Catch ex As Exception
        End Try
        Return intBrithYear

    End Function

End Class
