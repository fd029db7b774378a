' Shared helpers on DF for form screens and SQL Server stored-procedure reads: resetting the input
' controls of a panel, hyphenating a number string by its length, and running a stored procedure
' into a DataSet or DataTable, or handing off to a scalar overload. Each query helper works the
' same way. A debug flag first shows the parameter list in a message box. It then builds a
' SqlDataAdapter over a new connection and lets Fill open and close it. On failure it rethrows
' with the procedure name and a rendered name=value list of the parameters. The rendering rules
' are repeated in every helper, so a change to how one type is shown must be made in each copy.
Imports System.Data.SqlClient

Partial Public Class DF

    ''' <summary>
    ''' Resets the controls directly inside pnTarget, matching each by the last dot-separated
    ''' segment of its type name, so a subclass with a different name falls through and is left
    ''' alone. Check boxes are always unchecked and the listed text controls always emptied. Combo
    ''' boxes go to their first item only when blnComboInitTF is set, radio buttons are cleared only
    ''' with blnRadioInitTF, and child panels are reset recursively with the same flags only with
    ''' blnSubPanelInitTF.
    ''' </summary>
    Public Shared Sub fnSetTextInit(ByVal pnTarget As Panel, Optional ByVal blnComboInitTF As Boolean = True, Optional ByVal blnRadioInitTF As Boolean = False, Optional ByVal blnSubPanelInitTF As Boolean = False)


        Try


            For Each cn As Control In pnTarget.Controls

                ' For a type whose full name is "A.B.VistaBox" the split yields "VistaBox"; any
                ' type name not listed in the cases is skipped unchanged.
                Select Case cn.GetType.ToString.Split(".")(cn.GetType.ToString.Split(".").Length - 1)
                    Case "VistaBox"
                        cn.Text = ""
                    Case "PriviNixJumin"
                        CType(cn, PriviNixJumin).Text = ""
                    Case "PriviNixPhoneValue"
                        CType(cn, PriviNixPhoneValue).Text = ""
                    Case "VistaPhone"
                        CType(cn, VistaPhone).Text = ""
                    Case "PriviNixEmailValue"
                        CType(cn, PriviNixEmailValue).Text = ""
                    Case "RadioButton"
                        If blnRadioInitTF Then CType(cn, RadioButton).Checked = False
                    Case "CheckBox"
                        CType(cn, CheckBox).Checked = False
                    Case "ComboBox"
                        If blnComboInitTF Then
                            ' An empty combo box is skipped, since setting SelectedIndex to 0 with
                            ' no items would throw.
                            If CType(cn, ComboBox).Items.Count > 0 Then CType(cn, ComboBox).SelectedIndex = 0

                        End If
                    Case "Panel"

                        ' Recursion follows only controls whose type name is exactly Panel; other
                        ' containers such as group boxes are not searched.
                        If blnSubPanelInitTF Then fnSetTextInit(CType(cn, Panel), blnComboInitTF, blnRadioInitTF, blnSubPanelInitTF)

                End Select

            Next

        Catch ex As System.Exception
            ' Rethrows with the method name, the original message and the panel's name, keeping
            ' the original as InnerException.
            Throw New Exception("fnSetTextInit:" & ex.Message & vbCrLf & pnTarget.Name, ex)

        End Try
    End Sub

    ''' <summary>
    ''' Hyphenates a number string by its length after passing it through fnGetNumber(Number, True).
    ''' Up to 3 characters are unchanged, 4 to 5 become 3-rest, 6 to 10 become 3-2-rest, and longer
    ''' ones become 6-rest. For example "1234567890" becomes "123-45-67890" and the 13-character
    ''' "1234561234567" becomes "123456-1234567".
    ''' </summary>
    Public Shared Function fnFormatCompanyNO(ByVal Number As String) As String
        Dim Dash As String = ""

        ' Any exception is swallowed and Dash is returned as it stands, which is "" when the
        ' failure comes before the formatting assignment, for example if Number is Nothing after
        ' fnGetNumber.
        Try

            Number = fnGetNumber(Number, True)

            If (Number.Length = 0) Then
                Return ""
            End If
            Select Case Number.Length
                Case Is <= 3
                    Dash = Number

                Case Is <= 5
                    ' With "1234" this yields "123-4"; the third argument to Mid, Length - 3,
                    ' takes the remainder.
                    Dash = Mid(Number, 1, 3) & "-" & Mid(Number, 4, Number.Length - 3)

                Case Is <= 10

                    ' The middle group is characters 4 and 5, then everything from position 6 on:
                    ' "123456" gives "123-45-6".
                    Dash = Mid(Number, 1, 3) & "-" & Mid(Number, 4, 2) & "-" & Mid(Number, 6, Number.Length - 5)
                Case Else

                    Dash = Mid(Number, 1, 6) & "-" & Mid(Number, 7, Number.Length - 6)

            End Select

        Catch ex As Exception

        End Try

        Return Dash
    End Function

    ''' <summary>
    ''' Runs stored procedure strProc on a new connection and returns each result set it produces as
    ''' a table of the DataSet. When blnDedugTF is set, the parameters are first shown in a message
    ''' box that blocks until dismissed. Any error while building that text is ignored, so debugging
    ''' never stops the query.
    ''' </summary>
    Public Shared Function fnGetExecProcSELECTDataSet(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataSet
        Dim ds As New DataSet
        Dim cn As New SqlClient.SqlConnection(ConnectionString)
        Dim da As SqlClient.SqlDataAdapter
        Dim strParmeter As String = ""
        Dim para As SqlParameter

        If blnDedugTF Then
            Try
                ' Each parameter is rendered as name=value by SqlDbType: Bit as 0 or 1, the listed
                ' numeric types bare, and dates, VarChar and all other types in single quotes. A
                ' @Id Int of 5 and a @Name VarChar of "abc" give "@Id=5, @Name='abc', " before
                ' trimming.
                For Each para In pa

                    Select Case para.SqlDbType
                        Case SqlDbType.Bit
                            If para.Value = False Then
                                strParmeter = strParmeter & para.ParameterName & "=0, "
                            Else
                                strParmeter = strParmeter & para.ParameterName & "=1, "
                            End If

                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strParmeter = strParmeter & para.ParameterName & "=" & para.Value.ToString & ", "

                        Case Else
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                    End Select
                Next
                ' Strips the trailing ", " left by the last item; with no parameters the text
                ' stays empty.
                strParmeter = strParmeter.TrimEnd(" ").TrimEnd(",")
                MsgBox(strParmeter)
            Catch ex As Exception

            End Try
        End If

        Try
            ' Fill opens the connection itself when it is closed and closes it again afterwards,
            ' so no explicit Open or Close is needed here.
            da = New SqlClient.SqlDataAdapter(strProc, cn)
            ' This overload uses a 60-second timeout. The ParamArray DataTable version uses 120,
            ' and the ArrayList versions keep the SqlCommand default of 30.
            da.SelectCommand.CommandTimeout = 60
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            ' The SqlParameter objects passed in become members of this command's collection, and
            ' SqlClient throws if the same instances are later added to another command.
            da.SelectCommand.Parameters.AddRange(pa)
            ds.Clear()
            da.Fill(ds)
        Catch ex As Exception

            ' On failure the parameter text is rebuilt regardless of blnDedugTF, so the thrown
            ' message carries it. A failure while rebuilding leaves the text partial or empty
            ' rather than hiding the original error.
            Try
                strParmeter = ""
                For Each para In pa

                    Select Case para.SqlDbType
                        Case SqlDbType.Bit
                            If para.Value = False Then
                                strParmeter = strParmeter & para.ParameterName & "=0, "
                            Else
                                strParmeter = strParmeter & para.ParameterName & "=1, "
                            End If

                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strParmeter = strParmeter & para.ParameterName & "=" & para.Value.ToString & ", "

                        Case Else
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                    End Select
                Next
                strParmeter = strParmeter.TrimEnd(" ").TrimEnd(",")
            Catch ex2 As Exception
            End Try

            ' The wrapped message names the procedure followed by the rendered parameters, such as
            ' "usp_x @Id=5", with the original exception kept as InnerException.
            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message & vbCrLf & strProc & " " & strParmeter, ex)

        End Try

        Return ds
    End Function


    ''' <summary>
    ''' Works like the ParamArray version but takes the parameters as an ArrayList and leaves the
    ''' command timeout at its default.
    ''' </summary>
    Public Shared Function fnGetExecProcSELECTDataSet(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal aryPara As ArrayList) As DataSet
        Dim ds As New DataSet
        Dim cn As New SqlClient.SqlConnection(ConnectionString)
        Dim da As SqlClient.SqlDataAdapter
        Dim strParmeter As String = ""
        Dim para As SqlParameter

        If blnDedugTF Then
            Try
                ' The loop casts each ArrayList item to SqlParameter. An item of another type
                ' throws, which is ignored here but fails the query below.
                For Each para In aryPara

                    Select Case para.SqlDbType
                        Case SqlDbType.Bit
                            If para.Value = False Then
                                strParmeter = strParmeter & para.ParameterName & "=0, "
                            Else
                                strParmeter = strParmeter & para.ParameterName & "=1, "
                            End If

                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strParmeter = strParmeter & para.ParameterName & "=" & para.Value.ToString & ", "

                        Case Else
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                    End Select
                Next
                strParmeter = strParmeter.TrimEnd(" ").TrimEnd(",")
                MsgBox(strParmeter)
            Catch ex As Exception

            End Try
        End If

        Try
            da = New SqlClient.SqlDataAdapter(strProc, cn)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            ' Parameters are added one at a time in list order. A non-SqlParameter item raises an
            ' InvalidCastException, which the handler below wraps and rethrows.
            For Each para In aryPara

                da.SelectCommand.Parameters.Add(para)
            Next
            ds.Clear()
            da.Fill(ds)
        Catch ex As Exception

            Try
                strParmeter = ""
                For Each para In aryPara

                    Select Case para.SqlDbType
                        Case SqlDbType.Bit
                            If para.Value = False Then
                                strParmeter = strParmeter & para.ParameterName & "=0, "
                            Else
                                strParmeter = strParmeter & para.ParameterName & "=1, "
                            End If

                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strParmeter = strParmeter & para.ParameterName & "=" & para.Value.ToString & ", "

                        Case Else
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                    End Select
                Next
                strParmeter = strParmeter.TrimEnd(" ").TrimEnd(",")
            Catch ex2 As Exception
            End Try

            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message & vbCrLf & strProc & " " & strParmeter, ex)

        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Returns only the first result set of strProc as a DataTable, since Fill into a single table
    ''' ignores later result sets. Otherwise it mirrors the DataSet version, including the debug
    ''' message box and the wrapped error.
    ''' </summary>
    Public Shared Function fnGetExecProcSELECT(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataTable
        Dim dt As New DataTable
        Dim cn As New SqlClient.SqlConnection(ConnectionString)
        Dim da As SqlClient.SqlDataAdapter
        Dim strParmeter As String = ""
        Dim para As SqlParameter

        If blnDedugTF Then
            Try
                For Each para In pa

                    Select Case para.SqlDbType
                        Case SqlDbType.Bit
                            If para.Value = False Then
                                strParmeter = strParmeter & para.ParameterName & "=0, "
                            Else
                                strParmeter = strParmeter & para.ParameterName & "=1, "
                            End If

                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strParmeter = strParmeter & para.ParameterName & "=" & para.Value.ToString & ", "

                        Case Else
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                    End Select
                Next
                strParmeter = strParmeter.TrimEnd(" ").TrimEnd(",")
                MsgBox(strParmeter)
            Catch ex As Exception

            End Try
        End If

        Try
            da = New SqlClient.SqlDataAdapter(strProc, cn)
            ' A 120-second timeout, double that of the DataSet overload, applies to this overload
            ' only.
            da.SelectCommand.CommandTimeout = 120
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            da.SelectCommand.Parameters.AddRange(pa)
            dt.Clear()
            da.Fill(dt)
        Catch ex As Exception

            Try
                strParmeter = ""
                For Each para In pa

                    Select Case para.SqlDbType
                        Case SqlDbType.Bit
                            If para.Value = False Then
                                strParmeter = strParmeter & para.ParameterName & "=0, "
                            Else
                                strParmeter = strParmeter & para.ParameterName & "=1, "
                            End If

                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strParmeter = strParmeter & para.ParameterName & "=" & para.Value.ToString & ", "

                        Case Else
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                    End Select
                Next
                strParmeter = strParmeter.TrimEnd(" ").TrimEnd(",")
            Catch ex2 As Exception
            End Try

            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message & vbCrLf & strProc & " " & strParmeter, ex)

        End Try

        Return dt
    End Function


    ''' <summary>
    ''' ArrayList form of the DataTable query with the default command timeout; it differs from the
    ''' DataSet ArrayList version only in returning just the first result set.
    ''' </summary>
    Public Shared Function fnGetExecProcSELECT(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal aryPara As ArrayList) As DataTable
        Dim dt As New DataTable
        Dim cn As New SqlClient.SqlConnection(ConnectionString)
        Dim da As SqlClient.SqlDataAdapter
        Dim strParmeter As String = ""
        Dim para As SqlParameter
        If blnDedugTF Then
            Try
                For Each para In aryPara

                    Select Case para.SqlDbType
                        Case SqlDbType.Bit
                            If para.Value = False Then
                                strParmeter = strParmeter & para.ParameterName & "=0, "
                            Else
                                strParmeter = strParmeter & para.ParameterName & "=1, "
                            End If

                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strParmeter = strParmeter & para.ParameterName & "=" & para.Value.ToString & ", "

                        Case Else
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                    End Select
                Next
                strParmeter = strParmeter.TrimEnd(" ").TrimEnd(",")
                MsgBox(strParmeter)
            Catch ex As Exception

            End Try
        End If

        Try
            da = New SqlClient.SqlDataAdapter(strProc, cn)
            da.SelectCommand.CommandType = CommandType.StoredProcedure
            For Each para In aryPara

                da.SelectCommand.Parameters.Add(para)
            Next
            dt.Clear()
            da.Fill(dt)
        Catch ex As Exception

            Try
                strParmeter = ""
                For Each para In aryPara

                    Select Case para.SqlDbType
                        Case SqlDbType.Bit
                            If para.Value = False Then
                                strParmeter = strParmeter & para.ParameterName & "=0, "
                            Else
                                strParmeter = strParmeter & para.ParameterName & "=1, "
                            End If

                        Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.VarChar
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                        Case SqlDbType.BigInt, SqlDbType.Float, SqlDbType.Int, SqlDbType.Real, SqlDbType.SmallInt, SqlDbType.SmallMoney
                            strParmeter = strParmeter & para.ParameterName & "=" & para.Value.ToString & ", "

                        Case Else
                            strParmeter = strParmeter & para.ParameterName & "='" & para.Value.ToString & "', "

                    End Select
                Next
                strParmeter = strParmeter.TrimEnd(" ").TrimEnd(",")
            Catch ex2 As Exception
            End Try

            Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message & vbCrLf & strProc & " " & strParmeter, ex)

        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Collects the value of each parameter, in order, into a single MyCode item created with "0".
    ''' It then hands that list and the original parameters to the fnGetExecProcScalar overload
    ''' whose fifth argument is an ArrayList, and does no database work itself.
    ''' </summary>
    Public Shared Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal ConnectionString As String, ByVal strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        Dim aryCodeVlaue As New ArrayList
        Dim para As SqlParameter

        aryCodeVlaue.Add(New MyCode("0"))

        For Each para In pa
            ' fnCtype is applied to the list's only item before each fnCodeAdd, so all values go
            ' to that one object; with no parameters it holds only what its constructor set.
            MyCode.fnCtype(aryCodeVlaue(0)).fnCodeAdd(para.Value)
        Next

        ' The same pa array is passed on, so the overload receives the parameter objects as well
        ' as their collected values.
        Return fnGetExecProcScalar(blnDedugTF, ConnectionString, strMeText, strProc, aryCodeVlaue, pa)

    End Function


End Class
