' Exports ListView and DataGridView contents to files that Excel opens, and reads Excel workbooks
' back through OLE DB. The exports are a CSV with optional title lines and two-level headers, or
' an HTML table with merged header cells. For each export a SaveFileDialog picks the path, every
' block of text is encoded with code page 949 and written through a BinaryWriter, and the saved
' file is then started with its associated program. The DataGridView CSV export copies the grid
' into a temporary ListView and passes it to the ListView export, so both share one column filter
' and one row writer. Import checks the first five bytes with fnExcelFileType to choose the Jet or
' ACE provider, then opens the workbook with IMEX=1 and an HDR value from the caller.
Imports System.IO

Partial Public Class DF

    ''' <summary>
    ''' Writes a CSV of the ListView: optional title and subtitle lines, an optional row of shared
    ''' header prefixes, the header row, then one line per item picked by OutputTarget. A column is
    ''' skipped when its header text occurs anywhere inside strExcept, which is a substring test, so
    ''' "No" is also skipped when strExcept holds "ItemNo". It is also skipped when
    ''' ZeroWidthExceptTF is set and its width is 0. Returns True only when the file was written; a
    ''' cancel, an I/O error or any other exception gives False.
    ''' </summary>
    Public Shared Function fnExcelOutput(ByVal TargetList As ListView, ByVal strExcept As String, _
                                    ByVal FileName As String, ByVal OutputTarget As enExcelOutput, _
                                    ByVal ZeroWidthExceptTF As Boolean, _
                                    Optional ByVal blnDoubleHeaderTF As Boolean = False, Optional ByVal strTitle As String = "", Optional ByVal strTitleSub As String = "") As Boolean

        Dim blnReadOK As Boolean = False
        Try
            Dim SaveDia As New SaveFileDialog
            Dim FileWrite As BinaryWriter
            Dim fs As FileStream
            Dim i As Integer
            Dim byFileData(0) As Byte
            Dim firstData As String
            Dim FileData As String
            Dim strCol As String
            Dim itm As ListViewItem
            Dim sel As ListViewItem
            Dim chk As ListViewItem

            ' Spaces are removed before the suggested name is built, so "Sales List" becomes
            ' "SalesList_" plus the date as yyyyMMdd and ".csv"; an empty name gives just the
            ' date.
            FileName = FileName.Replace(" ", "")
            If FileName.Length = 0 Then
                SaveDia.FileName = Now.ToString("yyyyMMdd") + ".csv"

            Else
                SaveDia.FileName = FileName + "_" + Now.ToString("yyyyMMdd") + ".csv"
            End If

            SaveDia.Filter = "Excel file (*.csv)|*.csv;*.xls|All files (*.*)|*.*"
            If SaveDia.ShowDialog() = DialogResult.OK Then
                ' FileMode.Create truncates an existing file of the chosen name.
                fs = New FileStream(SaveDia.FileName, FileMode.Create)
                FileWrite = New BinaryWriter(fs)

                FileData = ""
                strCol = ""
                i = 0

                ' The title and the subtitle each become one unquoted line ended by LF, ahead of
                ' the header rows; the bytes are written raw, with no byte-order mark.
                If strTitle.Length > 0 Then
                    FileData = strTitle
                    FileData += ControlChars.Lf
                    byFileData = System.Text.Encoding.GetEncoding(949).GetBytes(FileData)
                    FileData = ""
                    FileWrite.Write(byFileData)
                End If
                If strTitleSub.Length > 0 Then
                    FileData = strTitleSub
                    FileData += ControlChars.Lf
                    byFileData = System.Text.Encoding.GetEncoding(949).GetBytes(FileData)
                    FileData = ""
                    FileWrite.Write(byFileData)
                End If

                ' First header row for two-level headers: each header is split at "_" and only the
                ' part before it is written, left blank when it repeats the last written part.
                ' With columns "Sales_Q1", "Sales_Q2" and "Total" this row is "Sales,,Total" and
                ' the next row is "Q1,Q2,Total".
                If blnDoubleHeaderTF = True Then
                    Dim firstHeader As String = ""

                    For i = 0 To TargetList.Columns.Count - 1
                        If InStr(strExcept, TargetList.Columns(i).Text) = 0 Then
                            '엑셀로 빼는용도일 시 제로폭필드 제외여부
                            If Not ZeroWidthExceptTF Or (ZeroWidthExceptTF And TargetList.Columns(i).Width > 0) Then
                                '2단헤더사용중이므로 첫번째단 같을경우 제외시킴.
                                If firstHeader = TargetList.Columns(i).Text.Split("_"c)(0) Then
                                    strCol &= ","
                                Else
                                    firstHeader = TargetList.Columns(i).Text.Split("_"c)(0)
                                    strCol = strCol & firstHeader & ","
                                End If
                            End If
                        End If
                    Next
                    '맨 마지막쉼표 제거후 줄바꿈문자열(/n) 더함.
                    strCol = strCol.TrimEnd(","c) & ControlChars.Lf
                    byFileData = System.Text.Encoding.GetEncoding(949).GetBytes(strCol)
                    strCol = ""
                    FileWrite.Write(byFileData)
                End If

                ' This row must apply the same two filters as fnReturnExcelRowData so each header
                ' stays above its data column. With two-level headers the part after the first "_"
                ' is written, or the whole text when there is no "_"; anything after a second "_"
                ' is dropped.
                For i = 0 To TargetList.Columns.Count - 1
                    If InStr(strExcept, TargetList.Columns(i).Text) = 0 Then
                        '엑셀로 빼는용도일 시 제로폭필드 제외여부
                        If Not ZeroWidthExceptTF Or (ZeroWidthExceptTF And TargetList.Columns(i).Width > 0) Then

                            If blnDoubleHeaderTF Then
                                '2단헤더사용시 1번째라인 표시제외.
                                If TargetList.Columns(i).Text.Split("_"c).Length > 1 Then
                                    strCol = strCol & TargetList.Columns(i).Text.Split("_"c)(1) & ","
                                Else
                                    strCol = strCol & TargetList.Columns(i).Text.Split("_"c)(0) & ","
                                End If

                            Else
                                strCol = strCol & TargetList.Columns(i).Text & ","
                            End If
                        End If
                    End If
                Next

                '전체 Header문자열의 맨 마지막쉼표 제거후 줄바꿈문자열(/n) 더함.
                strCol = strCol.TrimEnd(","c) & ControlChars.Lf

                byFileData = System.Text.Encoding.GetEncoding(949).GetBytes(strCol)
                strCol = ""
                FileWrite.Write(byFileData)

                ' Each data line comes from fnReturnExcelRowData; All, Checked and Selected read
                ' Items, CheckedItems or SelectedItems, and any other value writes the headers
                ' only.
                Select Case OutputTarget
                    Case enExcelOutput.All
                        For Each itm In TargetList.Items
                            FileWrite.Write(fnReturnExcelRowData(itm, TargetList, strExcept, ZeroWidthExceptTF))
                        Next
                    Case enExcelOutput.Checked

                        For Each chk In TargetList.CheckedItems
                            FileWrite.Write(fnReturnExcelRowData(chk, TargetList, strExcept, ZeroWidthExceptTF))
                        Next
                    Case enExcelOutput.Selected
                        For Each sel In TargetList.SelectedItems
                            FileWrite.Write(fnReturnExcelRowData(sel, TargetList, strExcept, ZeroWidthExceptTF))
                        Next
                End Select

                ' FileName now holds the chosen path, so Process.Start below opens the saved file.
                FileName = SaveDia.FileName

                FileWrite.Close()
                fs.Close()
                blnReadOK = True
            Else
                ' A cancelled dialog leaves blnReadOK False, so nothing is opened and False is
                ' returned.
                FileName = ""
            End If

            SaveDia.Dispose()

        Catch ex As System.IO.IOException
            MsgBox("'" + FileName + "' 파일은" + ControlChars.CrLf + _
                    "다른 프로세스에서 사용 중이므로 프로세스에서 액세스할 수 없습니다.", _
                    MsgBoxStyle.Exclamation)

        Catch ex As Exception
        End Try

        ' Opening runs in its own Try, so a missing file association only shows a message and the
        ' result stays True because the file was saved.
        If blnReadOK Then
            Try
                Process.Start(FileName)
            Catch ex As Exception
                MsgBox("엑셀 프로그램을 실행할 수 없습니다.", MsgBoxStyle.Exclamation)
            End Try
        End If
        Return blnReadOK
    End Function

    ''' <summary>
    ''' Builds one CSV data line as bytes. It reads SubItems(i) by column index i, so an item's
    ''' subitems must line up with the ListView columns. Each kept cell is quoted, its double quotes
    ''' are doubled, and U+3000 becomes LF, which keeps a line break inside the quoted cell; for
    ''' example, say "hi" becomes "say ""hi""". If anything throws, such as an item with fewer
    ''' subitems than columns, the bytes encoded from the empty starting string are returned, so
    ''' that row adds nothing.
    ''' </summary>
    Private Shared Function fnReturnExcelRowData(ByVal TarLvItem As ListViewItem, ByVal TargetList As ListView, ByVal strExcept As String, ByVal ZeroWidthExceptTF As Boolean) As Byte()
        Dim FileData As String = ""
        Dim strCol As String = ""
        Dim byFileData() As Byte
        Dim i As Integer
        byFileData = System.Text.Encoding.GetEncoding(949).GetBytes(FileData)

        i = 0
        Try
            For i = 0 To TargetList.Columns.Count - 1
                If InStr(strExcept, TargetList.Columns(i).Text) = 0 Then
                    '엑셀로 빼는용도일 시 제로폭필드 제외여부
                    If Not ZeroWidthExceptTF Or (ZeroWidthExceptTF And TargetList.Columns(i).Width > 0) Then
                        strCol = """" & TarLvItem.SubItems(i).Text.Replace(ChrW(&H3000), ControlChars.Lf).Replace("""", """""") & """"
                        FileData = FileData & strCol & ","
                    End If
                End If
            Next
            ' Only the final comma goes, since every cell ends with a quote; LF ends the line.
            FileData = FileData.TrimEnd(","c) & ControlChars.Lf
            byFileData = System.Text.Encoding.GetEncoding(949).GetBytes(FileData)

        Catch ex As Exception

        End Try
        Return byFileData
    End Function


    '반환된 문자열의 파일 타입 값
    '     -2 : 에러가 발생한 경우
    '     -1 : 엑셀파일이아님.
    '      0 : BIFF5, BIFF8
    '      1 : OpenXML
    Private Shared Function fnExcelFileType(ByVal XlsFile As String) As Integer
        '--  Match for Excel files  -------------------------------------
        Dim xlsHds As Byte(,) = New Byte(,) {{208, 207, 17, 224, 161}, {80, 75, 3, 4, 20}}
        ' The result starts at -1 and becomes the index of the signature row whose five bytes all
        ' match the start of the file: row 0 gives 0 and row 1 gives 1.
        Dim ExcelTST As Integer = -1   '  Not Excel
        Dim FileStr As FileStream
        ' The file is opened before the Try, so a missing or unopenable file throws out of this
        ' function instead of returning -2. FileShare.ReadWrite lets it read a workbook that
        ' another program holds open for writing.
        Dim fInfo As New FileInfo(XlsFile)
        '--  Open Readerstream and read signature  ----------------------
        FileStr = fInfo.Open(FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Try
            ' Only five bytes are read into this six-byte buffer. A shorter file leaves zeros
            ' there, which match neither row, so the result is -1.
            Dim hd As Byte() = New Byte(5) {}
            Dim ix As Integer, jx As Integer
            FileStr.Read(hd, 0, 5)
            ' A mismatch leaves the inner loop early. Once a row has matched, the pass over the
            ' next row stops after one byte, so the first matching row's index is kept.
            For ix = 0 To 1
                For jx = 0 To 4
                    If hd(jx) <> xlsHds(ix, jx) Then Exit For
                    If jx = 4 Then ExcelTST = ix
                    If ExcelTST >= 0 Then Exit For
                Next
            Next
        Catch ex As Exception
            ' Errors while reading the signature are passed to fnErrorReportNcontrol, and the
            ' result is -2.
            fnErrorReportNcontrol("DF:fnExcelFileType", ex) : ExcelTST = -2
        Finally
            FileStr.Close()
        End Try

        Return ExcelTST
    End Function

    ''' <summary>
    ''' Loads each worksheet of the workbook into a DataSet, one DataTable per sheet. HDR is YES
    ''' when blnUseHeaderTF is set, so the first row gives the column names, and NO otherwise;
    ''' IMEX=1 is always passed. After a handled failure the DataSet is empty, or holds the sheets
    ''' already filled.
    ''' </summary>
    Public Shared Function fnExcelInput(ByVal strFileName As String, ByVal blnUseHeaderTF As Boolean, Optional ByVal blnErrorPopupTF As Boolean = True) As DataSet

        ' The two templates differ only in provider and Excel version; {0} is the path, {1} the
        ' HDR value and {2} the IMEX value.
        Dim strConnectionString As String
        Dim strConnectionString2 As String

        '2000,XP 엑셀 호환 오피스엑셀드라이버
        strConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                "Data Source=""{0}"";" & _
                                "Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';" & _
                                "Mode=ReadWrite|Share Deny None;" & _
                                "Persist Security Info=False"

        '2007 이후버전은 이것으로.
        strConnectionString2 = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
                                "Data Source=""{0}"";" & _
                                "Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';" & _
                                "Mode=ReadWrite|Share Deny None;" & _
                                "Persist Security Info=False"

        Dim con As System.Data.OleDb.OleDbConnection

        Dim ds As New DataSet
        Dim strHeaderArray() As String = New String() {"NO", "YES"}
        Dim strExcelHeader As String = ""
        Dim strQuery As String = ""
        Dim afs As System.Data.OleDb.OleDbDataAdapter
        Dim table_def As DataTable
        Dim row As DataRow
        Dim table_name As String
        Dim intRes As Integer

        If blnUseHeaderTF Then
            strExcelHeader = strHeaderArray(1)
        Else
            strExcelHeader = strHeaderArray(0)
        End If

        ' fnExcelFileType runs outside the Try here, so its exception for a missing file reaches
        ' the caller. For -2 and -1 strQuery stays empty, so con.Open below fails and the Catch
        ' handles it after the message box.
        intRes = fnExcelFileType(strFileName)

        Select Case intRes
            Case -2
                If blnErrorPopupTF Then MsgBox(strFileName + "의 형식검사중 오류가 발생하였습니다.", MsgBoxStyle.Exclamation)
            Case -1
                If blnErrorPopupTF Then MsgBox(strFileName + "은 엑셀 파일형식이 아닙니다.", MsgBoxStyle.Exclamation)
            Case 0
                strQuery = String.Format(strConnectionString, strFileName, strExcelHeader, "1")
            Case 1
                strQuery = String.Format(strConnectionString2, strFileName, strExcelHeader, "1")
        End Select

        con = New System.Data.OleDb.OleDbConnection

        Try
            con = New System.Data.OleDb.OleDbConnection(strQuery)
            con.Open()

            table_def = con.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, _
                                                New Object() {Nothing, Nothing, Nothing, "TABLE"})

            ds = New DataSet

            For Each row In table_def.Rows
                ' TableDirect reads the schema's table name directly, so no SELECT text is built.
                afs = New System.Data.OleDb.OleDbDataAdapter(row("TABLE_NAME").ToString(), con)
                afs.SelectCommand.CommandType = CommandType.TableDirect
                ' With AcceptChangesDuringFill off, the filled rows keep the Added state instead
                ' of Unchanged.
                afs.AcceptChangesDuringFill = False
                ' The DataTable name drops every $ and every single quote, so 'My Sheet$' becomes
                ' My Sheet.
                table_name = row("TABLE_NAME").ToString().Replace("$", String.Empty).Replace("'", String.Empty)

                Try
                    ' Only entries whose names contain $ are filled; these are the worksheets,
                    ' while named ranges are listed without it. A sheet that fails to load is
                    ' skipped silently, so the rest are still filled.
                    If row("TABLE_NAME").ToString().Contains("$") Then
                        afs.Fill(ds, table_name)
                    End If

                Catch ex As Exception

                Finally

                End Try

            Next
        Catch ex As Exception
            ' With blnErrorPopupTF False the exception goes back to the caller; with it True the
            ' exception is reported and the DataSet is still returned.
            If blnErrorPopupTF Then
                fnErrorReportNcontrol("DF:fnOpenExcel", ex)
            Else
                Throw ex
            End If
        Finally
            ' Closing in Finally releases the workbook on every path, after all fills are done.
            If con IsNot Nothing Then con.Close()
        End Try

        Return ds
    End Function
    ''' <summary>
    ''' Uses the same format check and connection setup as fnExcelInput, but returns only the schema
    ''' table listing the workbook's table entries, without reading any sheet data. Every failure,
    ''' including one from fnExcelFileType, is caught here. The result is then Nothing, and the
    ''' report appears only when blnErrorPopupTF is set.
    ''' </summary>
    Public Shared Function fnExcelInputForSheet(ByVal strFileName As String, ByVal blnUseHeaderTF As Boolean, Optional ByVal blnErrorPopupTF As Boolean = True) As DataTable
        Dim table_def As DataTable = Nothing


        '2000,XP 엑셀 호환 오피스엑셀드라이버
        Dim strConnectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                                        + "Data Source=""{0}"";" _
                                        + "Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';" _
                                        + "Mode=ReadWrite|Share Deny None;" _
                                        + "Persist Security Info=False"
        '2007 이후버전은 이것으로.
        Dim strConnectionString2 As String = "Provider=Microsoft.ACE.OLEDB.12.0;" _
                                + "Data Source=""{0}"";" _
                                + "Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';" _
                                + "Mode=ReadWrite|Share Deny None;" _
                                + "Persist Security Info=False"
        Dim con As System.Data.OleDb.OleDbConnection = Nothing


        Try

            Dim strHeaderArray As String() = New String() {"NO", "YES"}
            Dim strExcelHeader As String = ""
            Dim strQuery As String = ""

            If blnUseHeaderTF Then
                strExcelHeader = strHeaderArray(1)
            Else
                strExcelHeader = strHeaderArray(0)
            End If

            Dim intRes As Integer = fnExcelFileType(strFileName)
            Select Case intRes
                Case -2
                    If blnErrorPopupTF Then MsgBox(strFileName + "의 형식검사중 오류가 발생하였습니다.", MsgBoxStyle.Exclamation)
                Case -1
                    If blnErrorPopupTF Then MsgBox(strFileName + "은 엑셀 파일형식이 아닙니다.", MsgBoxStyle.Exclamation)
                Case 0
                    strQuery = String.Format(strConnectionString, strFileName, strExcelHeader, "1")
                Case 1
                    strQuery = String.Format(strConnectionString2, strFileName, strExcelHeader, "1")
            End Select

            con = New System.Data.OleDb.OleDbConnection()

            con = New System.Data.OleDb.OleDbConnection(strQuery)
            con.Open()

            table_def = con.GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, _
                                   New Object() {Nothing, Nothing, Nothing, "TABLE"})

        Catch ex As Exception
            If blnErrorPopupTF Then fnErrorReportNcontrol("DF:fnOpenExcel", ex)
        Finally
            If con IsNot Nothing Then con.Close()
        End Try

        Return table_def
    End Function


    ''' <summary>
    ''' Copies the DataGridView into a temporary ListView and exports every row through the ListView
    ''' fnExcelOutput. Only visible columns that are not DataGridViewCheckBoxColumn are copied, in
    ''' grid order.
    ''' </summary>
    Public Shared Function fnExcelOutput(ByVal dgvList As DataGridView, ByVal strFileName As String) As Boolean
        Dim lstvTarget As New ListView
        Dim i As Integer
        Dim strval As String
        i = 0
        strval = ""
        Try
            With lstvTarget.Columns
                For Each dgvCol As DataGridViewColumn In dgvList.Columns
                    Dim strTypeName As String = dgvCol.GetType.Name()
                    If dgvCol.Visible = True And strTypeName <> "DataGridViewCheckBoxColumn" Then
                        .Add(dgvCol.HeaderText)
                    End If
                Next
            End With

            ' The first kept column becomes the item text, which the ListView holds as
            ' SubItems(0). Later kept columns added as subitems therefore line up with the
            ' ListView columns.
            For intColIdx As Integer = 0 To dgvList.Columns.Count - 1
                Dim strTypeName As String = dgvList.Columns(intColIdx).GetType.Name()
                If dgvList.Columns(intColIdx).Visible = True And strTypeName <> "DataGridViewCheckBoxColumn" Then
                    i = intColIdx
                    Exit For
                End If
            Next

            For Each dgvRow As DataGridViewRow In dgvList.Rows
                ' The grid's new-row placeholder is skipped; Nothing and DBNull cells become empty
                ' text.
                If Not dgvRow.IsNewRow Then
                    If (dgvRow.Cells(i).Value Is Nothing) Or (dgvRow.Cells(i).Value Is DBNull.Value) Then
                        strval = ""
                    Else
                        strval = CStr(dgvRow.Cells(i).Value)
                    End If

                    With lstvTarget.Items.Add(strval, 0)
                        For j As Integer = i + 1 To dgvList.Columns.Count - 1
                            Dim strTypeName As String = dgvList.Columns(j).GetType.Name()
                            If dgvList.Columns(j).Visible = True And strTypeName <> "DataGridViewCheckBoxColumn" Then

                                If (dgvRow.Cells(j).Value Is Nothing) Or (dgvRow.Cells(j).Value Is DBNull.Value) Then
                                    .SubItems.Add("")
                                Else
                                    .SubItems.Add(dgvRow.Cells(j).Value.ToString())
                                End If

                            End If
                        Next
                    End With
                End If
            Next
        Catch
        Finally
        End Try
        ' Errors during the copy are swallowed, and whatever was built is still exported. No
        ' exclusion text and no width filter are passed, so every copied column is written.
        Return fnExcelOutput(lstvTarget, "", strFileName, enExcelOutput.All, False)
    End Function


    ''' <summary>
    ''' Writes the grid as an HTML table into a .xls file. It writes the table tag with an optional
    ''' caption, then intHeaderRowCount header rows built from "_"-separated header texts with
    ''' merged cells, then body bytes per grid row from fnExcelOutputHtmlRowData. Hidden columns and
    ''' a column named "SelectTF" get no header cell. The result is True unless an exception occurs,
    ''' so a cancelled dialog also returns True; only a saved file is opened.
    ''' </summary>
    Public Shared Function fnExcelOutputHtml(ByVal dgvList As DataGridView, ByVal strFileName As String, Optional ByVal strTitle As String = "", Optional ByVal intHeaderRowCount As Integer = 0) As Boolean
        Dim row As Integer
        Dim col As Integer
        Dim blnOpenOk As Boolean = False
        Dim blnSavedTF As Boolean = False

        Try
            Dim SaveDia As New SaveFileDialog
            Dim FileWrite As BinaryWriter
            Dim fs As FileStream
            Dim i As Integer, j As Integer, intStHeaderCount As Integer, intMergeCnt As Integer
            Dim byFileData(0) As Byte
            Dim firstData As String
            Dim FileData As String
            Dim strName As String, strColSpanName As String, strHeaderColWidth As Integer
            Dim elm As DataGridViewRow


            strFileName = strFileName.Replace(" ", "")
            If strFileName.Length = 0 Then
                SaveDia.FileName = Now.ToString("yyyyMMdd") + ".xls"
            Else
                SaveDia.FileName = strFileName + "_" + Now.ToString("yyyyMMdd") + ".xls"

            End If
            SaveDia.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"
            If SaveDia.ShowDialog = Windows.Forms.DialogResult.OK Then
                strFileName = SaveDia.FileName
                fs = New FileStream(SaveDia.FileName, FileMode.Create)
                FileWrite = New BinaryWriter(fs)

                firstData = ""
                FileData = ""
                i = 0
                j = 0
                intStHeaderCount = 0
                strName = ""
                strColSpanName = ""
                strHeaderColWidth = 0
                firstData = "<table border=""1"">" & vbCrLf
                If strTitle.Length > 0 Then
                    firstData = firstData & "<caption>" & strTitle & "</caption>"
                End If
                firstData = firstData & ControlChars.Lf
                ' Every block is encoded with code page 949 and written as raw bytes, like the CSV
                ' export.
                byFileData = System.Text.Encoding.GetEncoding(949).GetBytes(firstData)
                firstData = ""
                FileWrite.Write(byFileData)

                firstData = firstData & "<thead align=""center"">" & vbCrLf
                ' Here col counts header levels and row counts grid columns. At each level a
                ' column's part at that index opens a cell. Following columns with the same part
                ' at that level are merged into it by advancing row, and the For loop then steps
                ' past them.
                For col = 0 To intHeaderRowCount - 1
                    firstData = firstData & "<tr>" & vbCrLf

                    For row = 0 To dgvList.Columns.Count - 1
                        intMergeCnt = 0

                        If dgvList.Columns(row).Visible = True And dgvList.Columns(row).Name <> "SelectTF" Then

                            strName = dgvList.Columns(row).HeaderText
                            strHeaderColWidth = dgvList.Columns(row).Width

                            '해더주어진 문자열길이
                            intStHeaderCount = strName.Split("_"c).Length()

                            '해더의 숫자가 커서 현재 순번행(col)보다 크면..
                            If strName.Split("_"c).Length > col Then

                                '조건에 맞는 문자열 추출.
                                strColSpanName = strName.Split("_"c)(col)

                                For j = row + 1 To dgvList.Columns.Count - 1
                                    If dgvList.Columns(j).HeaderText.Split("_"c).Length > col AndAlso strColSpanName = dgvList.Columns(j).HeaderText.Split("_"c)(col) Then
                                        intMergeCnt = intMergeCnt + 1
                                        row = row + 1
                                    Else
                                        Exit For
                                    End If
                                Next

                                ' Only unmerged cells that get a rowspan carry the grid column's
                                ' width.
                                If intMergeCnt = 0 Then
                                    ' Rowspan is the number of header rows minus the header's part
                                    ' count, plus one, so a short header fills the levels below
                                    ' it. With 2 header rows, "Total" gets rowspan 2 at level 0
                                    ' and no cell at level 1. "Sales_Q1" and "Sales_Q2" give a
                                    ' colspan 2 "Sales" cell at level 0, with single "Q1" and "Q2"
                                    ' cells below. When a header has more parts than header rows,
                                    ' no rowspan is written.
                                    If intHeaderRowCount - intStHeaderCount + 1 > 0 Then
                                        firstData = firstData & "<th rowspan=" & (intHeaderRowCount - intStHeaderCount + 1) & " width=" & strHeaderColWidth & ">" & strColSpanName & "</th>" & vbCrLf
                                    Else
                                        firstData = firstData & "<th>" & strColSpanName & "</th>" & vbCrLf
                                    End If

                                Else
                                    If intHeaderRowCount - intStHeaderCount + 1 > 0 Then
                                        firstData = firstData & "<th rowspan=" & (intHeaderRowCount - intStHeaderCount + 1) & " colspan=" & (intMergeCnt + 1) & ">" & strColSpanName & "</th>" & vbCrLf
                                    Else
                                        firstData = firstData & "<th colspan=" & (intMergeCnt + 1) & ">" & strColSpanName & "</th>" & vbCrLf
                                    End If

                                End If

                            End If

                        End If
                    Next
                    firstData = firstData & "</tr>" & vbCrLf
                Next
                firstData = firstData & "</thead>" & vbCrLf

                byFileData = System.Text.Encoding.GetEncoding(949).GetBytes(firstData)
                firstData = ""
                FileWrite.Write(byFileData)

                ' Body bytes from fnExcelOutputHtmlRowData follow the header in grid row order.
                For Each elm In dgvList.Rows
                    FileWrite.Write(fnExcelOutputHtmlRowData(elm, dgvList, "", True))
                Next

                FileWrite.Close()
                fs.Close()
                blnSavedTF = True
            End If
            SaveDia.Dispose()
            ' This is reached on cancel too, so blnOpenOk alone does not show that a file exists;
            ' blnSavedTF gates the Process.Start below.
            blnOpenOk = True

        Catch ex As System.IO.IOException
            MsgBox("'" + strFileName + "' 파일은" + ControlChars.CrLf + _
                    "다른 프로세스에서 사용 중이므로 프로세스에서 액세스할 수 없습니다.", _
                    MsgBoxStyle.Exclamation)
        Catch ex As Exception
        End Try

        If blnOpenOk And blnSavedTF Then
            Try
                '파일실행..
                Process.Start(strFileName)

            Catch ex As Exception
                MsgBox("엑셀 프로그램을 실행할 수 없습니다.", MsgBoxStyle.Exclamation)
            End Try
        End If

        Return blnOpenOk

    End Function

End Class
