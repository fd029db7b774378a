' Exports tabular data to Excel workbooks through the OleDb Excel providers, and renders a
' DataGridView row as an HTML table row encoded in code page 949. The three fnExcelOutputNonCSV
' overloads share one path. They build a default name from the caller's name and today's date, may
' ask for a path with a save dialog, and delete or refuse an existing file. They then open a Jet
' (.xls) or ACE (.xlsx) connection with HDR=YES, create a worksheet with CREATE TABLE using text
' columns, and INSERT each row with positional parameters. fnExcelOutput copies a DataGridView's
' visible columns into a one-table DataSet and hands it to the DataSet overload as a direct write,
' which closes the connection and opens the finished file.
Imports System.Data.OleDb
Imports System.Text

Partial Public Class DF

    '-------------------------------------
    ' 버  전 : 1.0
    ' 기  능 : 엑셀 출력을 위해 html 문자열로 변환
    '-------------------------------------
    Private Shared Function fnExcelOutputHtmlRowData(ByVal dgvItem As DataGridViewRow, ByVal TargetList As DataGridView, ByVal strExcept As String, ByVal ZeroWidthExceptTF As Boolean) As Byte()
        ' The row's HTML is gathered as a string and encoded only once the closing tag has been
        ' added.
        Dim strHtml As String = ""
        Dim bHtml() As Byte
        Dim intI As Integer
        Dim strCell As String = ""

        ' The result starts as an empty byte array, so an exception inside the Try below returns
        ' an empty array rather than Nothing.
        bHtml = System.Text.Encoding.GetEncoding(949).GetBytes(strHtml)

        intI = 0
        Try
            strHtml = "<tr>" & vbCrLf
            For intI = 0 To TargetList.Columns.Count - 1
                ' A column is skipped when its header text occurs anywhere in strExcept as a
                ' substring. With strExcept "Memo,Date", the headers Memo and Date are skipped,
                ' and so is a header Me.
                If InStr(strExcept, TargetList.Columns(intI).HeaderText) = 0 Then
                    ' Hidden columns are always left out. Zero-width columns are left out only
                    ' when ZeroWidthExceptTF is set.
                    ' The "SelectTF" check column is left out, as the header row leaves it out.
                    If ((Not ZeroWidthExceptTF) Or (ZeroWidthExceptTF And TargetList.Columns(intI).Width > 0)) And TargetList.Columns(intI).Visible And TargetList.Columns(intI).Name <> "SelectTF" Then
                        ' A cell whose Value is Nothing is written as an empty cell.
                        strCell = "<td>" & Convert.ToString(dgvItem.Cells(intI).Value).Replace("<", "&lt;").Replace(">", "&gt;") & "</td>"
                        strHtml += strCell & vbCrLf
                    End If
                End If
            Next intI

            strHtml += "</tr>" & vbCrLf
            ' The whole row is encoded with code page 949; characters that code page cannot
            ' represent are replaced by the encoding's fallback character.
            bHtml = System.Text.Encoding.GetEncoding(949).GetBytes(strHtml)

        Catch ex As Exception
        Finally

        End Try

        Return bHtml
    End Function

    '-------------------------------------
    ' 버  전 : 1.0
    ' 기  능 : CSV 이외의 파일(엑셀)로 출력
    '-------------------------------------
    Public Shared Function fnExcelOutputNonCSV(ByVal dtTable As DataTable, ByVal strFileName As String, ByVal blnDirectTF As Boolean, Optional ByVal blnExitsDelTF As Boolean = True, Optional ByRef blnOldVerExcelTF As Boolean = True, Optional ByVal blnRunExcelTF As Boolean = True) As Boolean
        Dim State As Boolean = True
        Dim oleCommand As System.Data.OleDb.OleDbCommand

        Dim sd1 As New System.Windows.Forms.SaveFileDialog()
        Dim strFileNameTmp As String
        Dim strConnect As String
        Dim strFormat1, strFormat2 As String

        ' Default name example: strFileName "Sales" in old format offers Sales_ followed by
        ' today's yyyyMMdd date and .xls. An empty name gives only the date and the extension.
        If strFileName.Length = 0 Then
            If blnOldVerExcelTF Then
                sd1.FileName = Now.ToString("yyyyMMdd") & ".xls"
            Else
                sd1.FileName = Now.ToString("yyyyMMdd") & ".xlsx"
            End If
        Else
            If blnOldVerExcelTF Then
                sd1.FileName = strFileName & "_" & Now.ToString("yyyyMMdd") & ".xls"
            Else
                sd1.FileName = strFileName & "_" & Now.ToString("yyyyMMdd") & ".xlsx"
            End If
        End If

        sd1.Filter = "Excel file (*.xls,*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"


        ' Jet 4.0 writes the legacy .xls format and ACE 12.0 writes .xlsx. HDR=YES makes the first
        ' worksheet row hold the column names created below, and IMEX=0 is the providers' export
        ' mode. String.Format fills {0} with the path and {1} and {2} with the HDR and IMEX
        ' values.
        strFormat1 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        strFormat2 = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"

        strFileNameTmp = strFileName
        strConnect = ""

        Dim oConn As New System.Data.OleDb.OleDbConnection()
        Dim j_sheet As Integer = 0
        Dim j_loop As Integer = 0

        ' With blnDirectTF set, strFileName is used exactly as passed as the full path, with no
        ' date or extension added. The default name above is only offered in the dialog.
        If Not blnDirectTF Then
            If sd1.ShowDialog <> DialogResult.OK Then
                Return False
            Else
                strFileName = sd1.FileName
            End If

        End If

        ' The existence check and delete use the final path, after the dialog may have replaced it.
        If System.IO.File.Exists(strFileName) Then
            If blnExitsDelTF Then
                System.IO.File.Delete(strFileName)
            Else
                ' Returning False here leaves the existing file untouched and writes nothing.
                Return False
            End If
        End If

        Try
            ' blnOldVerExcelTF alone picks the provider; the extension of the chosen path is not
            ' consulted.
            If blnOldVerExcelTF Then
                strFileNameTmp = strFileName
                strConnect = String.Format(strFormat1, strFileNameTmp, "YES", "0")
            Else
                strFileNameTmp = strFileName
                strConnect = String.Format(strFormat2, strFileNameTmp, "YES", "0")
            End If

            oConn = New System.Data.OleDb.OleDbConnection(strConnect)
            oConn.Open()

            Dim strSheetName As String = ""

            ' The sheet name is "sheet" plus j_sheet, which stays 0 throughout, so the worksheet
            ' is named sheet0.
            strSheetName = "sheet"

            Dim sbColumns As New StringBuilder
            Dim sbDataColumns As New StringBuilder
            Dim dr As DataRow
            Dim dCol As DataColumn

            ' Both column lists are built once, in DataTable column order. sbColumns feeds CREATE
            ' TABLE with every column typed as text, and sbDataColumns is the INSERT field list.
            ' Names are bracketed and their single quotes doubled.
            For Each dCol In dtTable.Columns
                If sbColumns.Length > 0 Then
                    sbColumns.Append(",")
                    sbDataColumns.Append(",")
                End If
                'Sheet Field Name 추가
                sbColumns.Append("[" & dCol.ColumnName.Replace("'", "''") & "] text")
                'Sheet에 Insert Query에 사용될 Filed Name 추가
                sbDataColumns.Append("[" & dCol.ColumnName.Replace("'", "''") & "]")
            Next

            'Sheet 생성
            Try

                ' If CREATE TABLE throws, the error is dropped and the export goes on to the
                ' INSERTs, whose own errors reach the outer handler.
                oleCommand = New OleDbCommand("CREATE TABLE [" & strSheetName & j_sheet.ToString & "] (" & sbColumns.ToString & ")", oConn)
                oleCommand.ExecuteNonQuery()
            Catch ex As Exception

            End Try


            Dim sbDataValues As New StringBuilder()
            Dim lstDataValues As New List(Of String)
            j_sheet = 0
            j_loop = 0

            ' One INSERT is issued per DataRow, so sheet rows follow dtTable.Rows order; an empty
            ' table leaves only the header row.
            For Each dr In dtTable.Rows

                sbDataValues = New StringBuilder()
                lstDataValues = New List(Of String)

                For Each dCol In dtTable.Columns
                    'sheet Insert 쿼리 작성
                    If sbDataValues.Length > 0 Then sbDataValues.Append(",")
                    sbDataValues.Append("?")

                    ' A value whose text is empty, DBNull included, is sent as a single apostrophe
                    ' instead of an empty string.
                    If dr(dCol.ColumnName).ToString.Length = 0 Then
                        lstDataValues.Add("'")
                    Else
                        lstDataValues.Add(dr(dCol.ColumnName).ToString)
                    End If
                Next

                ' OleDb parameters are positional: each ? takes the value added at the same index,
                ' so lstDataValues must stay in the same column order as sbDataColumns.
                oleCommand = New OleDbCommand("INSERT INTO [" & strSheetName & j_sheet.ToString & "](" & sbDataColumns.ToString & ") VALUES (" & sbDataValues.ToString & ")", oConn)
                For Each strValue As String In lstDataValues
                    oleCommand.Parameters.AddWithValue("?", strValue)
                Next
                oleCommand.ExecuteNonQuery()

            Next dr

        Catch ex As Exception
            ' The new exception copies the message and keeps the original as InnerException.
            Throw New Exception(ex.Message, ex)
        Finally
            If Not oConn Is Nothing Then
                oConn.Close()
            End If

            ' The launch sits in Finally, so it also runs after a failed export if the file
            ' exists; errors from starting the file are ignored.
            If blnRunExcelTF Then
                Try
                    If System.IO.File.Exists(strFileNameTmp) Then
                        System.Diagnostics.Process.Start(strFileNameTmp)
                    End If
                Catch ex As Exception
                End Try
            End If
        End Try

        ' State is never set to False, so True means the export finished without an exception.
        ' False comes only from a cancelled dialog or from an existing file that is kept.
        Return State
    End Function

    '-------------------------------------
    ' 버  전 : 1.0
    ' 기  능 : CSV 이외의 파일(엑셀)로 출력
    '-------------------------------------
    Public Shared Function fnExcelOutputNonCSV(ByVal dsDataSet As DataSet, ByVal strFileName As String, ByVal blnDirectTF As Boolean, Optional ByVal blnExitsDelTF As Boolean = True, Optional ByRef blnOldVerExcelTF As Boolean = True, Optional ByVal blnRunExcelTF As Boolean = True) As Boolean
        Dim State As Boolean = True
        Dim oleCommand As System.Data.OleDb.OleDbCommand

        Dim sd1 As New System.Windows.Forms.SaveFileDialog()
        Dim strFileNameTmp As String
        Dim strConnect As String
        Dim strFormat1, strFormat2 As String

        ' This overload offers only .xls in the dialog and filter, even when blnOldVerExcelTF
        ' selects the ACE provider.
        If strFileName.Length = 0 Then
            sd1.FileName = Now.ToString("yyyyMMdd") & ".xls"
        Else
            sd1.FileName = strFileName & "_" & Now.ToString("yyyyMMdd") & ".xls"
        End If

        sd1.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"


        strFormat1 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        strFormat2 = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"

        strFileNameTmp = strFileName
        strConnect = ""

        Dim oConn As New System.Data.OleDb.OleDbConnection()
        Dim dt As DataTable
        Dim j_sheet As Integer = 0
        Dim j_table As Integer = 0
        Dim j_loop As Integer = 0

        If Not blnDirectTF Then
            If sd1.ShowDialog <> DialogResult.OK Then
                Return False
            Else
                strFileName = sd1.FileName
            End If

        End If

        ' The existence check and delete use the final path, after the dialog may have replaced it.
        If System.IO.File.Exists(strFileName) Then
            If blnExitsDelTF Then
                System.IO.File.Delete(strFileName)
            Else
                Return False
            End If
        End If

        Try
            If blnOldVerExcelTF Then
                strFileNameTmp = strFileName
                strConnect = String.Format(strFormat1, strFileNameTmp, "YES", "0")
            Else
                strFileNameTmp = strFileName
                strConnect = String.Format(strFormat2, strFileNameTmp, "YES", "0")
            End If

            oConn = New System.Data.OleDb.OleDbConnection(strConnect)
            oConn.Open()

            ' Each DataTable becomes its own worksheet, which is created and filled before the
            ' next table starts.
            For Each dt In dsDataSet.Tables
                Dim strSheetName As String = ""

                strSheetName = dt.TableName

                Dim sbColumns As New StringBuilder
                Dim sbDataColumns As New StringBuilder
                Dim dr As DataRow
                Dim dCol As DataColumn

                For Each dCol In dt.Columns
                    If sbColumns.Length > 0 Then
                        sbColumns.Append(",")
                        sbDataColumns.Append(",")
                    End If
                    'Sheet Field Name 추가
                    sbColumns.Append("[" & dCol.ColumnName.Replace("'", "''") & "] text")
                    'Sheet에 Insert Query에 사용될 Filed Name 추가
                    sbDataColumns.Append("[" & dCol.ColumnName.Replace("'", "''") & "]")
                Next

                'Sheet 생성
                Try


                    ' The sheet name is the table name plus the table's position: tables Orders
                    ' and Items become worksheets Orders0 and Items1.
                    oleCommand = New OleDbCommand("CREATE TABLE [" & strSheetName & j_table.ToString & "] (" & sbColumns.ToString & ")", oConn)
                    oleCommand.ExecuteNonQuery()
                Catch ex As Exception
                    ' Unlike the DataTable overload, a failed CREATE TABLE stops the export here,
                    ' and the outer handler wraps the exception once more.
                    Throw New Exception(ex.Message, ex)
                End Try


                Dim sbDataValues As New StringBuilder()
                Dim lstDataValues As New List(Of String)
                j_sheet = 0
                j_loop = 0

                For Each dr In dt.Rows

                    sbDataValues = New StringBuilder()
                    lstDataValues = New List(Of String)

                    For Each dCol In dt.Columns
                        'sheet Insert 쿼리 작성
                        If sbDataValues.Length > 0 Then sbDataValues.Append(",")
                        sbDataValues.Append("?")
                        ' Values go in as their plain ToString text, so an empty or DBNull value
                        ' is written as an empty string.
                        lstDataValues.Add(dr(dCol.ColumnName).ToString)
                    Next

                    oleCommand = New OleDbCommand("INSERT INTO [" & strSheetName & j_table.ToString & "](" & sbDataColumns.ToString & ") VALUES (" & sbDataValues.ToString & ")", oConn)
                    For Each strValue As String In lstDataValues
                        oleCommand.Parameters.AddWithValue("?", strValue)
                    Next
                    oleCommand.ExecuteNonQuery()

                Next dr

                j_table = j_table + 1

            Next dt
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        Finally
            If Not oConn Is Nothing Then
                oConn.Close()
            End If

            If blnRunExcelTF Then
                Try
                    If System.IO.File.Exists(strFileNameTmp) Then
                        System.Diagnostics.Process.Start(strFileNameTmp)
                    End If
                Catch ex As Exception
                End Try
            End If
        End Try

        Return State
    End Function

    '-------------------------------------
    ' 버  전 : 1.0
    ' 기  능 : CSV 이외의 파일(엑셀)로 출력
    '-------------------------------------
    Public Shared Function fnExcelOutputNonCSV(ByVal TargetList As ListView, ByVal strFileName As String, Optional ByVal blnExitsDelTF As Boolean = True, Optional ByRef blnOldVerExcelTF As Boolean = True, Optional ByVal blnRunExcelTF As Boolean = True) As Boolean
        Dim State As Boolean = True
        Dim oleCommand As System.Data.OleDb.OleDbCommand
        Dim j As Integer

        Dim strFileNameOrg As String = strFileName
        Dim sd1 As New System.Windows.Forms.SaveFileDialog()
        Dim strFileNameTmp As String
        Dim strConnect As String
        Dim strFormat1, strFormat2 As String

        ' Spaces are removed before the default name is built, so "Sales Report" is offered as
        ' SalesReport_ plus the date.
        strFileName = strFileName.Replace(" ", "")

        If strFileName.Length = 0 Then
            If blnOldVerExcelTF Then
                sd1.FileName = Now.ToString("yyyyMMdd") & ".xls"
            Else
                sd1.FileName = Now.ToString("yyyyMMdd") & ".xlsx"
            End If
        Else
            If blnOldVerExcelTF Then
                sd1.FileName = strFileName & "_" & Now.ToString("yyyyMMdd") & ".xls"
            Else
                sd1.FileName = strFileName & "_" & Now.ToString("yyyyMMdd") & ".xlsx"
            End If
        End If

        sd1.Filter = "Excel file (*.xls,*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"


        strFormat1 = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=""{0}"";Extended Properties='Excel 8.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"
        strFormat2 = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""{0}"";Extended Properties='Excel 12.0; HDR={1}; IMEX={2}';Mode=ReadWrite|Share Deny None;Persist Security Info=False"

        strFileNameTmp = strFileName
        strConnect = ""

        Dim oConn As New System.Data.OleDb.OleDbConnection()

        ' This overload has no direct mode: the dialog is always shown, and cancelling returns
        ' False.
        If sd1.ShowDialog <> DialogResult.OK Then
            Return False
        Else
            strFileName = sd1.FileName
        End If

        If System.IO.File.Exists(strFileName) Then
            If blnExitsDelTF Then
                System.IO.File.Delete(strFileName)
            Else
                Return False
            End If
        End If

        Try
            If blnOldVerExcelTF Then
                ' The connection and the file launch both use strFileName, the chosen path.
                strConnect = String.Format(strFormat1, strFileName, "YES", "0")
            Else
                strConnect = String.Format(strFormat2, strFileName, "YES", "0")
            End If

            oConn = New System.Data.OleDb.OleDbConnection(strConnect)
            oConn.Open()
            Dim sbColumns As New StringBuilder
            Dim sbDataColumns As New StringBuilder

            ' Columns come from the ListView headers in display-collection order. The CREATE TABLE
            ' list and the INSERT field list are kept in step so that each index names the same
            ' column in both.
            For i As Integer = 0 To TargetList.Columns.Count - 1
                If sbColumns.Length > 0 Then
                    sbColumns.Append(",")
                    sbDataColumns.Append(",")
                End If
                ' Repeated header text gets suffix 1, then 2, 3 and so on. The test is a substring match on the
                ' list built so far, so a header contained in an earlier header also counts as a
                ' repeat.
                If InStr(sbColumns.ToString, TargetList.Columns(i).Text) = 0 Then
                    sbColumns.Append("[" & TargetList.Columns(i).Text.Replace("'", "''") & "] text")
                    sbDataColumns.Append("[" & TargetList.Columns(i).Text.Replace("'", "''") & "]")
                Else
                    Dim k As Integer = 1
                    ' Example: headers Name, Name, Name give Name, then Name1, then Name2 once k
                    ' passes the existing Name1. FirstName followed by Name also yields Name1,
                    ' since Name occurs inside [FirstName].
                    Do While InStr(sbColumns.ToString, TargetList.Columns(i).Text & k.ToString) <> 0
                        k += 1
                    Loop
                    sbColumns.Append("[" & TargetList.Columns(i).Text.Replace("'", "''") & k.ToString & "] text")
                    sbDataColumns.Append("[" & TargetList.Columns(i).Text.Replace("'", "''") & k.ToString & "]")
                End If

            Next


            'Sheet 생성
            Try
                ' The worksheet is always named sheet1, and an error creating it is ignored before
                ' the inserts run.
                oleCommand = New OleDbCommand("CREATE TABLE sheet1(" & sbColumns.ToString & ")", oConn)
                oleCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            '작성된 행에 대해서 Sheet 에 insert
            Dim sbDataValues As New StringBuilder()
            Dim lstDataValues As New List(Of String)
            Dim lv As System.Windows.Forms.ListViewItem
            ' Each ListViewItem becomes one row. SubItems(j) is read for every column index, so
            ' each item needs at least as many subitems as the list has columns.
            For Each lv In TargetList.Items
                sbDataValues = New StringBuilder()
                lstDataValues = New List(Of String)
                For j = 0 To TargetList.Columns.Count - 1
                    'sheet Insert 쿼리 작성
                    If sbDataValues.Length > 0 Then sbDataValues.Append(",")

                    sbDataValues.Append("?")
                    lstDataValues.Add(lv.SubItems(j).Text)
                Next
                'sheet Insert
                'Insert 쿼리 실행
                oleCommand = New OleDbCommand("INSERT INTO [sheet1](" & sbDataColumns.ToString & ") VALUES (" & sbDataValues.ToString & ")", oConn)
                For Each strValue As String In lstDataValues
                    oleCommand.Parameters.AddWithValue("?", strValue)
                Next
                oleCommand.ExecuteNonQuery()

            Next
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        Finally
            ' Errors in the export above are rethrown, though the file may still be opened
            ' below.
            If Not oConn Is Nothing Then
                oConn.Close()
            End If

            If blnRunExcelTF Then
                Try
                    If System.IO.File.Exists(strFileName) Then
                        System.Diagnostics.Process.Start(strFileName)
                    End If
                Catch ex As Exception
                End Try
            End If
        End Try

        Return State
    End Function

    '-------------------------------------
    ' 버  전 : 1.0
    ' 기  능 : DataGridView를 excel로 변환
    '-------------------------------------
    Public Shared Function fnExcelOutput(ByVal dgvList As DataGridView, ByVal strFileName As String, ByVal blnDirectTF As Boolean, ByVal strSheetName As String) As Boolean
        Dim sd1 As New System.Windows.Forms.SaveFileDialog()

        Dim dr As DataRow
        Dim ds As DataSet

        Dim sn As String = strSheetName
        ' Spaces are stripped here. With blnDirectTF set, this stripped name becomes the export
        ' path without date or extension, so "My File" is written as MyFile.
        strFileName = strFileName.Replace(" ", "")

        If strFileName.Length = 0 Then
            sd1.FileName = Now.ToString("yyyyMMdd") & ".xls"
        Else
            sd1.FileName = strFileName & "_" & Now.ToString("yyyyMMdd") & ".xls"
        End If

        sd1.Filter = "Excel file (*.xls)|*.xls|All files (*.*)|*.*"
        If Not blnDirectTF Then
            If sd1.ShowDialog <> DialogResult.OK Then
                Return False
            Else
                strFileName = sd1.FileName
            End If
        End If

        ' A fresh DataSet with one table named strSheetName carries the grid data. The DataSet
        ' overload later names the worksheet strSheetName plus 0, so "List" becomes List0.
        ds = New DataSet()

        Try
            ' The table and its columns are keyed by sheet name and header text. A repeated
            ' visible header throws on Add. The error is reported, and nothing is exported.
            ds.Tables.Add(sn)
            With ds.Tables(sn).Columns
                Dim dgvColumn As DataGridViewColumn
                For Each dgvColumn In dgvList.Columns
                    If dgvColumn.Visible Then .Add(dgvColumn.HeaderText)
                Next
            End With

            Dim dgvRow As DataGridViewRow
            For Each dgvRow In dgvList.Rows
                ' The grid's placeholder row for new entries is skipped, so no blank row is
                ' exported.
                If Not dgvRow.IsNewRow Then
                    dr = ds.Tables(sn).NewRow()

                    Dim dgvColumn As DataGridViewColumn
                    For Each dgvColumn In dgvList.Columns
                        If dgvColumn.Visible Then
                            ' Each value is found by header text in the DataTable but by column
                            ' Name in the grid, so the two may differ without breaking the copy.
                            dr(dgvColumn.HeaderText) = dgvRow.Cells(dgvColumn.Name).Value
                        End If
                    Next


                    ds.Tables(sn).Rows.Add(dr)
                End If
            Next

        Catch ex As Exception
            ' fnErrorReportNcontrol receives a label for this method and the exception; returning
            ' False tells the caller that nothing was exported.
            fnErrorReportNcontrol("DF:fnExcelOutput(DataGridView을 Excel로 변환)", ex)
            Return False
        Finally
        End Try

        ' When the dialog was shown, the path chosen there is passed on instead of the original
        ' name, as a direct write so that no second dialog is asked.
        Return fnExcelOutput(ds, strFileName, True, True, True, True)
    End Function

End Class
