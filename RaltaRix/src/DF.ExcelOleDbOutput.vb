' Exports data to an Excel workbook through OLE DB and moves values between form controls and a
' DataRow. The export functions take a path from the caller or a save dialog and open a Jet or ACE
' Excel connection. They create one sheet whose columns are all text, insert each row with
' positional "?" parameters, and can then open the file. The fnSetTextFromDataRow overloads key
' every control to a column named by the control name minus its three-character prefix. With a
' DataRow they fill the control from that column, and with Nothing they return a SqlParameter "@"
' plus that name holding the control's value. The panel variants walk the child controls and
' dispatch through the Object overload, which picks the typed overload by the runtime type name.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Windows.Forms

Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Text

Imports Microsoft.Win32
Partial Public Class DF
    ''' <summary>
    ''' Writes every DataTable of dsDataSet to a sheet named after the table. When blnDirectTF is
    ''' True, strFileName is used verbatim as the path, with no date suffix or extension added;
    ''' otherwise a save dialog supplies it, and Cancel returns False. blnOldVerExcelTF picks the
    ''' Jet/Excel 8.0 or the ACE/Excel 12.0 string. Failures are rethrown, so the result is False
    ''' only for a cancelled dialog or a kept existing file.
    ''' </summary>
    Public Shared Function fnExcelOutput(ByVal dsDataSet As DataSet, ByVal strFileName As String, ByVal blnDirectTF As Boolean, Optional ByVal blnExitsDelTF As Boolean = True, Optional ByRef blnOldVerExcelTF As Boolean = True, Optional ByVal blnRunExcelTF As Boolean = True) As Boolean
        '目的:汇出excel
        '传入:dsDataSpt:要写入的dataset
        '     strFileName:档案名称(含路徑)
        '传出:True:成功 False:失败


        fnExcelOutput = True

        ' A fresh command object is assigned to this variable for the CREATE and for every row.
        Dim cmdToSql As OleDb.OleDbCommand
        Dim sfdNew As New SaveFileDialog
        '将資料由dataset读入excel
        'dataset以table来识定，将dataset中的每个table的所有字段塞入excel同名sheet中
        '所以一个excel有几个sheet就有几个dataset.table
        '并不处理栏位型态，而直接以text为所有栏位的型态
        'note:reference 的MicroSoft access database engine要先安裝在该机才成
        '          and dataset已经初始化

        '檢查該檔案是否已存在
        If strFileName.Length = 0 Then
            ' The suggested name is the current date as yyyyMMdd plus .xls, or base_yyyyMMdd.xls
            ' when a base name was given; it only matters when the dialog is shown.
            sfdNew.FileName = Now.ToString("yyyyMMdd") + ".xls"
        Else
            sfdNew.FileName = strFileName + "_" + Now.ToString("yyyyMMdd") + ".xls"
        End If

        sfdNew.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"
        ' {0} is the file path, {1} the HDR value and {2} the IMEX value; they are filled with YES
        ' and 0 below, so the first row of each sheet holds the column names.
        Dim strProviderConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        ' Same layout as the Jet string, for the ACE provider with Excel 12.0 properties.
        Dim strProviderConStr2 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strExcelName As String = strFileName
        Dim strFileConStr As String = ""
        Dim cwConnectionExcel As OleDb.OleDbConnection = New OleDb.OleDbConnection

        If blnDirectTF = False Then
            If sfdNew.ShowDialog <> DialogResult.OK Then
                Return False
            Else
                strFileName = sfdNew.FileName
            End If
        End If

        ' The check and delete use the final path, after the save dialog may have replaced it.
        If File.Exists(strFileName) Then
            ' A kept existing file makes the method return False instead of writing into it, so
            ' the export always starts from a missing file.
            If blnExitsDelTF = True Then
                File.Delete(strFileName)
            Else
                Return False
            End If
        End If


        ' Any failure below is rethrown; Finally still closes the connection and may open whatever
        ' file exists.
        Try
            '建立連線
            If blnOldVerExcelTF = True Then
                strExcelName = strFileName
                strFileConStr = String.Format(strProviderConStr, strExcelName, "YES", "0")
            Else
                strExcelName = strFileName
                strFileConStr = String.Format(strProviderConStr2, strExcelName, "YES", "0")
            End If


            cwConnectionExcel = New OleDb.OleDbConnection(strFileConStr)
            cwConnectionExcel.Open()

            Dim dtTable As DataTable
            Dim strTableName As String
            Dim strSheet As StringBuilder
            Dim strField As StringBuilder

            '将每个table塞入excel同名sheet中 column寫入
            For Each dtTable In dsDataSet.Tables
                ' The table name goes into the SQL unchanged, inside brackets, for both the CREATE
                ' TABLE and the INSERT.
                strTableName = dtTable.TableName
                strSheet = New StringBuilder
                strField = New StringBuilder
                '处理字段
                For Each dcColumn As DataColumn In dtTable.Columns
                    ' A comma comes before every column but the first, and both builders grow in
                    ' step, so the INSERT field list matches the CREATE order. Columns A and B
                    ' give "[A] text,[B] text" and "[A],[B]".
                    If strSheet.Length > 0 Then
                        strSheet.Append(",")
                        strField.Append(",")
                    End If
                    '处理sheet
                    '此方法让所有栏位均以text为型态

                    strSheet.Append("[" & dcColumn.ColumnName.Replace("'", "''") & "] text")
                    '处理field

                    strField.Append("[" & dcColumn.ColumnName.Replace("'", "''") & "]")
                Next

                ' Errors from CREATE TABLE are ignored, and the row inserts below run in any case.
                Try

                    cmdToSql = New OleDb.OleDbCommand("CREATE TABLE [" & strTableName & "] (" & strSheet.ToString & ")", cwConnectionExcel)
                    '建立字段
                    cmdToSql.ExecuteNonQuery()

                Catch ex As Exception

                End Try

                '处理資料列
                Dim ColString As StringBuilder = New StringBuilder

                ' Each row gets its own command, with one "?" and one parameter per column in
                ' column order, because OLE DB binds "?" parameters by position. Values pass
                ' through ToString, so a DBNull is written as an empty string; a row (5, DBNull)
                ' binds "5" and "".
                For Each dr As DataRow In dtTable.Rows

                    ColString = New StringBuilder
                    cmdToSql = New OleDb.OleDbCommand("", cwConnectionExcel)

                    For Each dcColumn As DataColumn In dtTable.Columns '依序處理字段

                        If ColString.Length > 0 Then ColString.Append(",")
                        ColString.Append("?")
                        cmdToSql.Parameters.AddWithValue("?", dr(dcColumn.ColumnName).ToString)
                    Next

                    ' The INSERT names the sheet as [TableName] with no "$", unlike
                    ' fnExcelOutput2.
                    cmdToSql.CommandText = "INSERT INTO [" & strTableName & "](" & strField.ToString & ") VALUES (" & ColString.ToString & ")"
                    '資料寫入

                    cmdToSql.ExecuteNonQuery()

                Next


            Next

            cwConnectionExcel.Close()

        Catch ex As Exception
            ' The new exception keeps the original message and holds the original as
            ' InnerException.
            Throw New Exception(ex.Message, ex)
        Finally
            If Not cwConnectionExcel Is Nothing Then
                cwConnectionExcel.Close()
            End If

            ' The file is opened by its associated program even after a failed export if the file
            ' exists; errors from the launch are ignored.
            If blnRunExcelTF = True Then
                Try
                    If File.Exists(strExcelName) Then System.Diagnostics.Process.Start(strExcelName)
                Catch ex As Exception

                End Try
            End If
        End Try
    End Function
    ''' <summary>
    ''' Unlike fnExcelOutput, the save dialog is always shown. Errors inside the export are caught
    ''' with no rethrow and make the result False.
    ''' </summary>
    Public Shared Function fnExcelOutput2(ByVal TargetList As ListView, ByVal strFileName As String, Optional ByVal blnExitsDelTF As Boolean = True, Optional ByRef blnOldVerExcelTF As Boolean = True, Optional ByVal blnRunExcelTF As Boolean = True) As Boolean
        '目的:汇出excel
        '传入:TargetList:要写入的ListView
        '     strFileName:档案名称(含路徑)
        '传出:True:成功 False:失败


        fnExcelOutput2 = True

        Dim cmdToSql As OleDb.OleDbCommand
        ' The caller's name is kept unchanged as the sheet name for CREATE and INSERT. Only the
        ' suggested file name has its spaces removed, so "A B" gives sheet "A B" and file name
        ' AB_yyyyMMdd.xls.
        Dim strOriFile As String = strFileName
        Dim sfdNew As New SaveFileDialog
        '将資料由ListView读入excel
        '并不处理栏位型态，而直接以text为所有栏位的型态
        'note:reference 的MicroSoft access database engine要先安裝在该机才成

        strFileName = strFileName.Replace(" ", "")


        '檢查該檔案是否已存在
        If strFileName.Length = 0 Then
            sfdNew.FileName = Now.ToString("yyyyMMdd") + ".xls"
        Else
            sfdNew.FileName = strFileName + "_" + Now.ToString("yyyyMMdd") + ".xls"
        End If

        sfdNew.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"

        Dim strProviderConStr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strProviderConStr2 As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        Dim strExcelName As String = strFileName
        Dim strFileConStr As String = ""
        Dim cwConnectionExcel As OleDb.OleDbConnection = New OleDb.OleDbConnection

        If sfdNew.ShowDialog <> DialogResult.OK Then
            Return False
        Else
            strFileName = sfdNew.FileName
        End If

        If File.Exists(strFileName) Then
            If blnExitsDelTF = True Then
                File.Delete(strFileName)
            Else
                Return False
            End If
        End If

        Try
            '建立連線
            If blnOldVerExcelTF = True Then
                ' The path from the dialog goes straight into the connection string, so the
                ' workbook is the file the user picked.
                strFileConStr = String.Format(strProviderConStr, strFileName, "YES", "0")
            Else
                strFileConStr = String.Format(strProviderConStr2, strFileName, "YES", "0")
            End If


            cwConnectionExcel = New OleDb.OleDbConnection(strFileConStr)
            cwConnectionExcel.Open()

            Dim strSheet As StringBuilder = New StringBuilder
            Dim strField As StringBuilder = New StringBuilder

            '处理字段
            For i As Int32 = 0 To TargetList.Columns.Count - 1

                If strSheet.Length > 0 Then
                    strSheet.Append(",")
                    strField.Append(",")
                End If
                '处理sheet
                '此方法让所有栏位均以text为型态

                strSheet.Append("[" & TargetList.Columns(i).Text.Replace("'", "''") & "] text")
                '处理field

                strField.Append("[" & TargetList.Columns(i).Text.Replace("'", "''") & "]")
            Next

            ' A failed CREATE TABLE is ignored here as well; the inserts still run.
            Try

                ' The sheet name goes in brackets, as in the INSERT below.
                cmdToSql = New OleDb.OleDbCommand("CREATE TABLE [" + strOriFile + "](" & strSheet.ToString & ")", cwConnectionExcel)
                '建立字段
                cmdToSql.ExecuteNonQuery()

            Catch ex As Exception

            End Try

            '处理資料列
            Dim ColString As StringBuilder = New StringBuilder


            ' Each ListViewItem becomes one row; SubItems(0) is the item's own text, so the
            ' columns map one to one onto the subitems. An item with fewer subitems than columns
            ' raises an error, which ends the export with False.
            For Each lv As ListViewItem In TargetList.Items

                ColString = New StringBuilder
                cmdToSql = New OleDb.OleDbCommand("", cwConnectionExcel)


                For i As Int32 = 0 To TargetList.Columns.Count - 1 '依序處理字段

                    If ColString.Length > 0 Then ColString.Append(",")

                    ColString.Append("?")
                    cmdToSql.Parameters.AddWithValue("?", lv.SubItems(i).Text)
                Next

                ' The "$" suffix targets the worksheet named strOriFile that the CREATE TABLE
                ' above made.
                cmdToSql.CommandText = "INSERT INTO [" & strOriFile & "$](" & strField.ToString & ") VALUES (" & ColString.ToString & ")"
                '資料寫入

                cmdToSql.ExecuteNonQuery()


            Next

            cwConnectionExcel.Close()

        Catch ex As Exception
            fnExcelOutput2 = False
        Finally
            If Not cwConnectionExcel Is Nothing Then
                cwConnectionExcel.Close()
            End If

            ' The launch runs even when the export failed, provided the chosen file exists.
            If blnRunExcelTF = True Then
                Try
                    If File.Exists(strFileName) Then System.Diagnostics.Process.Start(strFileName)
                Catch ex As Exception
                End Try
            End If
        End Try
    End Function
    ''' <summary>
    ''' 將pnTarget底下控制項的值取入到aryPara中
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRowToAry(ByRef aryPara As ArrayList, ByVal pnTarget As Panel) As SqlParameter
        ' A Nothing row is passed to the Object overload, so each matching control yields a
        ' SqlParameter, added to aryPara in control order. Unsupported control types add Nothing.
        ' The function itself always returns Nothing; the result is what aryPara holds.
        Try
            Try
                For Each ctlTarget As Control In pnTarget.Controls

                    ' A control name shorter than three characters makes Substring throw here, and
                    ' the error is rethrown with the panel name.
                    Select Case ctlTarget.Name.Substring(0, 3)


                        Case "lbl", "txt", "cbo", "chk", "rdo", "clr", "dtp"
                            aryPara.Add(fnSetTextFromDataRow(Nothing, ctlTarget))

                    End Select

                Next
            Catch ex As Exception
                ' The panel name follows the message on a new line (CR LF) to show which container
                ' failed.
                Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & Chr(13) & Chr(10) & pnTarget.Name, ex)
            End Try

        Finally


        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' 備註:因DataAccess.fnUpdateDml是针对dataset的datatable内的字段名称update的
    ''' 故本fn必须在currency change 事件中使用，一旦使用clear，所有资料会被清空，无法update
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal pnTarget As Panel, _
                                     ByVal ParamArray strExeptName As String()) As SqlParameter


        ' With no row, only a panel whose name starts with "rdo" does anything: its children are
        ' treated as one radio group. Other panels return Nothing at once.
        Try
            Try

                If dritem Is Nothing Then
                    If pnTarget.Name.Substring(0, 3) = "rdo" Then '1. Setting Form Control if only one radio button
                        ' Each child is assigned to a RadioButton slot, so a child that is not a
                        ' RadioButton raises an invalid cast error.
                        Dim strArray(pnTarget.Controls.Count - 1) As RadioButton

                        For i As Int32 = 0 To pnTarget.Controls.Count - 1
                            strArray(i) = pnTarget.Controls(i)
                        Next

                        Return fnSetTextFromDataRow(Nothing, strArray)
                    End If
                Else
                    ' blnFind marks controls named in strExeptName so they are skipped; it is
                    ' reset after each control so one match does not skip the rest.
                    Dim blnFind As Boolean = False
                    For Each ctlTarget As Control In pnTarget.Controls


                        For Each strName In strExeptName
                            If ctlTarget.Name = strName Then
                                blnFind = True
                                Exit For
                            End If

                        Next

                        If blnFind = False Then

                            ' The length check keeps Substring from throwing on short control
                            ' names.
                            If ctlTarget.Name.Length >= 3 Then

                                Select Case ctlTarget.Name.Substring(0, 3)


                                    Case "lbl", "txt", "cbo", "chk", "rdo", "clr", "dtp"
                                        ' The return value is discarded; with a row, the typed
                                        ' overloads only fill the control.
                                        fnSetTextFromDataRow(dritem, ctlTarget)
                                End Select

                            End If
                        End If
                        blnFind = False
                    Next
                End If


            Catch ex As Exception
                Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & Chr(13) & Chr(10) & pnTarget.Name, ex)
            End Try

        Finally


        End Try

        Return Nothing

    End Function
    ''' <summary>
    ''' With a row, a control whose suffix is not a column is skipped. An "rdo" control falls back
    ''' to the part before its first underscore: "rdoSex_M" fails on "Sex_M" and then checks "Sex".
    ''' With no row, no column check is made.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal ctlTarget As Object) As SqlParameter

        ''前面加@有parameter下参数用
        ''auto choose cast to right type-control
        Try

            If dritem IsNot Nothing Then


                If Not dritem.Table.Columns.Contains(ctlTarget.Name.Substring(3, ctlTarget.Name.Length - 3).ToString) Then
                    If ctlTarget.Name.substring(0, 3) = "rdo" Then
                        '2. Setting Form Control Unless dataset'table's column is exists( Only radiobutton ,深化control的程式写入)
                        If Not dritem.Table.Columns.Contains(ctlTarget.Name.Substring(3, ctlTarget.Name.Length - 3).ToString.Split("_")(0)) Then
                            Return Nothing
                        End If

                    Else
                        Return Nothing
                    End If


                End If

            End If


            ' The match is on the exact type name, upper-cased, after the last dot. A subclass
            ' with a different name falls to Case Else and returns Nothing.
            Select Case ctlTarget.GetType.Name.ToUpper.Split(".")(ctlTarget.GetType.Name.ToUpper.Split(".").Length - 1)

                Case "TEXTBOX"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, TextBox))


                Case "VISTABOX"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, VistaBox))

                Case "NUMERICUPDOWN"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, NumericUpDown))

                Case "LABEL"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, Label))


                Case "CHECKBOX"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, CheckBox))

                Case "PRIVINIXPHONEVALUE"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, PriviNixPhoneValue))

                Case "VISTAPHONE"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, VistaPhone))

                Case "PRIVINIXJUMIN"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, PriviNixJumin))

                Case "PRIVINIXEMAILVALUE"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, PriviNixEmailValue))

                Case "PRIVINIXCOLORSELECTER"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, PriviNixColorSelecter))

                Case "PRIVINIXCOLORSELECTER2"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, PriviNixColorSelecter2))

                Case "COMBOBOX"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, ComboBox))

                Case "DATETIMEPICKER"

                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, DateTimePicker))

                Case "RADIOBUTTON"

                    ' A single radio button is wrapped in a one-element array so the group
                    ' overload handles it.
                    Return fnSetTextFromDataRow(dritem, New RadioButton() {ctlTarget})

                Case "PANEL"

                    ' A nested panel recurses into the panel overload with no excluded names.
                    Return fnSetTextFromDataRow(dritem, CType(ctlTarget, Panel))


                Case Else
                    Return Nothing

            End Select
        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & Chr(13) & Chr(10) & ctlTarget.Name, ex)
        Finally


        End Try

    End Function

    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As TextBox) As SqlParameter
        '前面加@有parameter下参数用
        Try

            If Not dritem Is Nothing Then
                '要设定所有在datraltarixs中的字段，不止一般栏位，还包括navigator会控的栏位
                If dritem.Table.Columns.Contains(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString) Then
                    txtTarget.Text = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString
                End If
                Return Nothing
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, (txtTarget.Text))
            End If


        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & Chr(13) & Chr(10) & txtTarget.Name, ex)
        Finally

        End Try
    End Function

    ''' <summary>
    ''' With a row, the column is read without a Contains check, so a missing column raises an
    ''' error. Money mode needs both fnInputNumber and fnInputAutoComma; it reads and writes through
    ''' fnSetMoneyValue and fnMoneyValue instead of Text.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As VistaBox) As SqlParameter
        '前面加@有parameter下参数用
        Try

            If dritem IsNot Nothing Then 'data update
                Dim strData = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString()


                ' A numeric value such as 1500 takes the money setter. A DBNull column has type
                ' DBNull, not DateTime, so it falls through and sets an empty Text.
                If txtTarget.fnInputNumber = True And txtTarget.fnInputAutoComma = True And IsNumeric(strData) Then
                    '处理金额
                    txtTarget.fnSetMoneyValue = strData
                ElseIf dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).GetType() Is GetType(System.DateTime) Then

                    txtTarget.Text = fnFormatDate(CDate(strData))
                Else
                    txtTarget.Text = strData
                End If

                Return Nothing

            End If

            If txtTarget.fnInputNumber = True And txtTarget.fnInputAutoComma = True Then


                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, (txtTarget.fnMoneyValue))
            Else
                Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, (txtTarget.Text))
            End If

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & Chr(13) & Chr(10) & txtTarget.Name, ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' With a row, the stored string is shown unchanged. The parameter takes fnGetOnlyNumber
    ''' instead of the displayed Text, so it can differ from what the box shows.
    ''' </summary>
    Public Overloads Shared Function fnSetTextFromDataRow(ByVal dritem As DataRow, ByVal txtTarget As VistaPhone) As SqlParameter
        '前面加@有parameter下参数用
        Try

            If dritem IsNot Nothing Then 'data update

                Dim strOri = dritem(txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString).ToString
                txtTarget.Text = strOri
                Return Nothing

            End If
            Return New SqlParameter("@" & txtTarget.Name.Substring(3, txtTarget.Name.Length - 3).ToString, (txtTarget.fnGetOnlyNumber))

        Catch ex As Exception
            Throw New Exception("fnSetTextFromDataRow Error:" & ex.Message & Chr(13) & Chr(10) & txtTarget.Name, ex)
        Finally

        End Try
    End Function

End Class
