' The stored procedures of the SQL Server stand-in, each written from its callers in RaltaRix, over
' tables seeded from seed.xml and kept in memory while the stand-in runs.
' Devices behind two procedures are not rebuilt: USP_Sms_Send records the message in table Sms as
' sent (the SMS gateway), and a number saved for ARS verification (AuthDiv "B") records the call in
' table ArsCall as placed, with ARSResult "1" as the ARS service answers for a reachable phone.
Public Class ProcResult
    Public Tables As New List(Of DataTable)
    Public RowsAffected As Integer
End Class

Public Class Procedures
    Private ReadOnly ds As New DataSet("StandIn")

    ''' <summary>Each table: name, then columns as name or name:type (int, bit, date, money).</summary>
    Private Shared ReadOnly Schema As String() = {
        "Company CompanyKey CompanyTitle",
        "Program ProgramCode ProgramTitle",
        "Auth CompanyKey SuccessTF:bit RegDate:date",
        "JobStatus JobStatus StatusText StatusColor:int",
        "Division DivCode DivText",
        "JobRequest JobRequestIdx:int CompanyKey ProgramCode UserIdx:int MeText JobTitle JobStatus TargetVersion RegDate:date EditDate:date",
        "JobDetail JobDetailIdx:int JobRequestIdx:int DivCode DetailText FeedBack RegDate:date",
        "UpdateMemo ProgramCode EtcMemo RegDate:date",
        "Updater ProgramCode EnableTF:bit ObjectName ObjectType ObjectSize Location Version MakeDate",
        "UpdateFile UpdateTF:bit FileName FileType FileSize Location Version RegDate",
        "EmailDomain Domain",
        "CallBack CallBackIdx:int CompanyKey UserIdx:int EtcMemo CallBack AuthDiv PublicTF:bit AuthLog SuccessTF:bit DeleteTF:bit RegDate:date",
        "ArsCall CallBackIdx:int CompanyKey CallBack AuthLog ARSResult RegDate:date",
        "Sms SmsIdx:int CompanyKey UserIdx:int MemberIdx:int MemberName SendDiv1 ProgramCode Phone CallBack Msg Msg_DIV ReserveTF:bit SendDate:date RegDate:date",
        "ErrorReport ProgramTitle ComputerIP Sender ErrorMessage Trace Version UserIdx:int EtcMemo CompanyKey RegDate:date",
        "Zip ZipCode ZipKey Sido Gu Dong Li Do AptName Address",
        "ZipRoad ZipCode BuildNumMin:int BuildNumMax:int Dong SiDo GuGun Myun RoadName"}

    Public Sub New(ByVal strSeedFile As String)
        For Each spec In Schema
            Dim parts = spec.Split(" "c)
            Dim t As DataTable = ds.Tables.Add(parts(0))
            For Each col In parts.Skip(1)
                Dim nt = col.Split(":"c)
                Dim type As Type = GetType(String)
                If nt.Length > 1 Then
                    type = If(nt(1) = "int", GetType(Integer), If(nt(1) = "bit", GetType(Boolean), If(nt(1) = "date", GetType(Date), GetType(Decimal))))
                End If
                t.Columns.Add(nt(0), type)
            Next
        Next
        ds.ReadXml(strSeedFile, XmlReadMode.IgnoreSchema)
        ' The seeded requests move by whole months so that the newest falls in the current month.
        Dim dtNewest As Date = ds.Tables("JobRequest").AsEnumerable.Max(Function(r) CDate(r("EditDate")))
        Dim intMonths As Integer = (Now.Year * 12 + Now.Month) - (dtNewest.Year * 12 + dtNewest.Month)
        For Each r As DataRow In ds.Tables("JobRequest").Rows.Cast(Of DataRow).Concat(ds.Tables("JobDetail").Rows.Cast(Of DataRow))
            For Each c In {"RegDate", "EditDate"}
                If r.Table.Columns.Contains(c) Then r(c) = CDate(r(c)).AddMonths(intMonths)
            Next
        Next
    End Sub

    Public Function Table(ByVal name As String) As DataTable
        Return ds.Tables(name)
    End Function

#Region "helpers"
    Private Shared Function Text(ByVal p As Dictionary(Of String, Object), ByVal name As String) As String
        Return If(p.ContainsKey(name) AndAlso Not IsDBNull(p(name)), p(name).ToString, "")
    End Function
    Private Shared Function Num(ByVal p As Dictionary(Of String, Object), ByVal name As String) As Integer
        Dim s As String = Text(p, name)
        Return If(IsNumeric(s), CInt(s), 0)
    End Function
    Private Shared Function Bool(ByVal p As Dictionary(Of String, Object), ByVal name As String) As Boolean
        Dim s As String = Text(p, name)
        Return s.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse s = "1"
    End Function
    Private Shared Function Contains(ByVal r As DataRow, ByVal keyword As String, ByVal ParamArray cols As String()) As Boolean
        Return keyword.Length = 0 OrElse cols.Any(Function(c) r(c).ToString.Contains(keyword))
    End Function
    ''' <summary>A result set of the given rows and columns.</summary>
    Private Shared Function Project(ByVal rows As IEnumerable(Of DataRow), ByVal source As DataTable, ByVal ParamArray cols As String()) As DataTable
        Dim t As New DataTable
        For Each c In cols : t.Columns.Add(c, source.Columns(c).DataType) : Next
        For Each r In rows : t.Rows.Add(cols.Select(Function(c) r(c)).ToArray) : Next
        Return t
    End Function
    Private Shared Function Scalar(ByVal v As Integer) As ProcResult
        Dim t As New DataTable
        t.Columns.Add("Result", GetType(Integer))
        t.Rows.Add(v)
        Dim r As New ProcResult
        r.Tables.Add(t)
        Return r
    End Function
    Private Shared Function Rows(ByVal t As DataTable) As ProcResult
        Dim r As New ProcResult
        r.Tables.Add(t)
        Return r
    End Function
    Private Function NextIdx(ByVal table As String, ByVal col As String) As Integer
        Return If(ds.Tables(table).Rows.Count = 0, 1, ds.Tables(table).AsEnumerable.Max(Function(r) CInt(r(col))) + 1)
    End Function
    Private Function Request(ByVal p As Dictionary(Of String, Object)) As DataRow
        Return ds.Tables("JobRequest").AsEnumerable.FirstOrDefault(Function(r) CInt(r("JobRequestIdx")) = Num(p, "JobRequestIdx") _
            AndAlso (Not p.ContainsKey("CompanyKey") OrElse r("CompanyKey").ToString = Text(p, "CompanyKey")))
    End Function
#End Region

    Public Function Execute(ByVal proc As String, ByVal p As Dictionary(Of String, Object)) As ProcResult
        ' Every session thread shares this one DataSet, so each procedure call runs alone under
        ' this lock. SQL Server, by contrast, runs requests from separate connections side by
        ' side.
        SyncLock ds
            Select Case proc.ToUpperInvariant
                Case "USP_PROGRAM_JOBREQUEST_SELECT_FOR_LIST" : Return JobRequestList(p)
                Case "USP_PROGRAM_JOBREQUEST_SELECT_FOR_SHOW" : Return JobRequestShow(p)
                Case "USP_PROGRAM_JOBREQUEST_INSERT" : Return JobRequestInsert(p)
                Case "USP_PROGRAM_JOBREQUEST_DETAIL_UPDATE_FOR_COMPLITE" : Return JobRequestComplete(p)
                Case "USP_PROGRAM_JOBREQUEST_DETAIL_UPDATE_FOR_FEEDBACK" : Return JobRequestFeedback(p)
                Case "USP_PROGRAM_JOBREQUEST_DETAIL_UPDATE_FOR_PROGRAMUPDATE" : Return JobRequestProgramUpdate(p)
                Case "USP_PROGRAM_UPDATEMEMO_SELECT_FOR_USER" : Return UpdateMemo(p)
                Case "USP_PROGRAM_UPDATER_SELECT"
                    Dim t = ds.Tables("Updater")
                    Return Rows(Project(t.Select("ProgramCode = '" & Text(p, "ProgramCode").Replace("'", "''") & "'"), t, "EnableTF", "ObjectName", "ObjectType", "ObjectSize", "Location", "Version", "MakeDate"))
                Case "USP_UPDATE_SELECT" : Return Rows(ds.Tables("UpdateFile").Copy)
                Case "USP_PROGRAM_ERRORREPORTS_INSERT"
                    Dim t = ds.Tables("ErrorReport")
                    t.Rows.Add(t.Columns.Cast(Of DataColumn).Select(Function(c) If(c.ColumnName = "RegDate", CObj(Now), If(p.ContainsKey(c.ColumnName), p(c.ColumnName), DBNull.Value))).ToArray)
                    Return New ProcResult With {.RowsAffected = 1}
                Case "USP_PROGRAM_SELECT_FOR_COMBO"
                    Dim t = ds.Tables("Program")
                    Return Rows(Project(t.AsEnumerable.Where(Function(r) Text(p, "ProgramCode").Length = 0 OrElse r("ProgramCode").ToString = Text(p, "ProgramCode")), t, "ProgramCode", "ProgramTitle"))
                Case "USP_COMPANY_SELECT_FOR_COMBO" : Return Rows(ds.Tables("Company").Copy)
                Case "SP_PROGRAM_EMAILDOMAIN_SELECT" : Return Rows(ds.Tables("EmailDomain").Copy)
                Case "USP_AUTH_SELECT"
                    Dim t = ds.Tables("Auth")
                    Return Rows(Project(t.AsEnumerable.Where(Function(r) r("CompanyKey").ToString = Text(p, "CompanyKey")), t, "CompanyKey", "SuccessTF", "RegDate"))
                Case "USP_CALLBACK_SELECT" : Return CallBackList(p)
                Case "USP_CALLBACK_INSERT" : Return CallBackInsert(p)
                Case "USP_CALLBACK_UPDATE_FOR_DELETE"
                    Dim r = CallBackRow(p)
                    If r Is Nothing Then Return Scalar(0)
                    r("DeleteTF") = True
                    Return Scalar(1)
                Case "USP_CALLBACK_SELECT_FOR_ARSRESULT"
                    Dim t = ds.Tables("ArsCall")
                    Return Rows(Project(t.AsEnumerable.Where(Function(r) CInt(r("CallBackIdx")) = Num(p, "CallBackIdx") AndAlso r("CompanyKey").ToString = Text(p, "CompanyKey")), t, "CallBackIdx", "ARSResult", "RegDate"))
                Case "USP_SMS_SEND" : Return SmsSend(p)
                Case "USP_ZIP_SELECT"
                    Dim t = ds.Tables("Zip")
                    Return Rows(Project(t.AsEnumerable.Where(Function(r) (Text(p, "Sido").Length = 0 OrElse r("Sido").ToString = Text(p, "Sido")) AndAlso Contains(r, Text(p, "Keyword"), "Dong", "Li", "AptName", "Address")),
                                        t, "ZipCode", "ZipKey", "Sido", "Gu", "Dong", "Li", "Do", "AptName", "Address"))
                Case "USP_ZIP_ROAD_SELECT"
                    Dim t = ds.Tables("ZipRoad")
                    Return Rows(Project(t.AsEnumerable.Where(Function(r) (Text(p, "Sido").Length = 0 OrElse r("SiDo").ToString = Text(p, "Sido")) AndAlso Contains(r, Text(p, "Keyword"), "RoadName")),
                                        t, "ZipCode", "BuildNumMin", "BuildNumMax", "Dong", "SiDo", "GuGun", "Myun", "RoadName"))
                Case Else
                    Throw New Exception("Could not find stored procedure '" & proc & "'.")
            End Select
        End SyncLock
    End Function

#Region "job requests"
    ''' <summary>Requests of the company and program edited in the period, by status and keyword, newest first.</summary>
    Private Function JobRequestList(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim dtStart As Date = CDate(p("StartDate")).Date, dtEnd As Date = CDate(p("EndDate")).Date.AddDays(1)
        Dim t As New DataTable
        For Each c In {"JobRequestIdx:int", "EditDate:date", "JobStatus", "StatusText", "StatusColor:int", "MeText", "JobTitle", "FeedBack"}
            Dim nt = c.Split(":"c)
            t.Columns.Add(nt(0), If(nt.Length = 1, GetType(String), If(nt(1) = "int", GetType(Integer), GetType(Date))))
        Next
        For Each r In ds.Tables("JobRequest").Select("", "EditDate DESC")
            If r("CompanyKey").ToString <> Text(p, "CompanyKey") OrElse r("ProgramCode").ToString <> Text(p, "ProgramCode") Then Continue For
            If CDate(r("EditDate")) < dtStart OrElse CDate(r("EditDate")) >= dtEnd Then Continue For
            If Text(p, "JobStatus").Length > 0 AndAlso r("JobStatus").ToString <> Text(p, "JobStatus") Then Continue For
            Dim details = ds.Tables("JobDetail").Select("JobRequestIdx = " & CInt(r("JobRequestIdx")), "JobDetailIdx DESC")
            If Not (Contains(r, Text(p, "Keyword"), "JobTitle", "MeText") OrElse details.Any(Function(d) Contains(d, Text(p, "Keyword"), "DetailText", "FeedBack"))) Then Continue For
            Dim st = ds.Tables("JobStatus").Select("JobStatus = '" & r("JobStatus").ToString & "'").FirstOrDefault
            t.Rows.Add(r("JobRequestIdx"), r("EditDate"), r("JobStatus"), If(st Is Nothing, "", st("StatusText")), If(st Is Nothing, -16777216, st("StatusColor")),
                       r("MeText"), r("JobTitle"), If(details.Length = 0, "", details(0)("FeedBack")))
        Next
        Return Rows(t)
    End Function

    ''' <summary>The request's details (or the one given by @JobDetailIdx) with the request's own columns.</summary>
    Private Function JobRequestShow(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim t As New DataTable
        For Each c In {"JobRequestIdx", "CompanyKey", "ProgramCode", "UserIdx", "MeText", "JobTitle", "JobStatus", "TargetVersion"}
            t.Columns.Add(c, ds.Tables("JobRequest").Columns(c).DataType)
        Next
        For Each c In {"JobDetailIdx", "DivCode", "DetailText", "FeedBack", "RegDate"}
            t.Columns.Add(c, ds.Tables("JobDetail").Columns(c).DataType)
        Next
        t.Columns.Add("DivText", GetType(String))
        Dim req = Request(p)
        If req IsNot Nothing Then
            For Each d In ds.Tables("JobDetail").Select("JobRequestIdx = " & CInt(req("JobRequestIdx")), "JobDetailIdx")
                If Num(p, "JobDetailIdx") > 0 AndAlso CInt(d("JobDetailIdx")) <> Num(p, "JobDetailIdx") Then Continue For
                Dim div = ds.Tables("Division").Select("DivCode = '" & d("DivCode").ToString.Replace("'", "''") & "'").FirstOrDefault
                t.Rows.Add(req("JobRequestIdx"), req("CompanyKey"), req("ProgramCode"), req("UserIdx"), req("MeText"), req("JobTitle"), req("JobStatus"), req("TargetVersion"),
                           d("JobDetailIdx"), d("DivCode"), d("DetailText"), d("FeedBack"), d("RegDate"), If(div Is Nothing, "", div("DivText")))
            Next
        End If
        Return Rows(t)
    End Function

    ''' <summary>@JobRequestIdx "0" makes a new request; otherwise a follow-up of that request. Returns the new JobDetailIdx, 0 for an unknown request.</summary>
    Private Function JobRequestInsert(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim req As DataRow
        If Num(p, "JobRequestIdx") = 0 Then
            req = ds.Tables("JobRequest").Rows.Add(NextIdx("JobRequest", "JobRequestIdx"), Text(p, "CompanyKey"), Text(p, "ProgramCode"), Num(p, "UserIdx"),
                                                    Text(p, "MeText"), Text(p, "JobTitle"), "A", Text(p, "TargetVersion"), Now, Now)
        Else
            req = Request(p)
            If req Is Nothing Then Return Scalar(0)
            req("EditDate") = Now
        End If
        Dim intDetail As Integer = NextIdx("JobDetail", "JobDetailIdx")
        ds.Tables("JobDetail").Rows.Add(intDetail, req("JobRequestIdx"), Text(p, "DivCode"), Text(p, "DetailText"), "", Now)
        Return Scalar(intDetail)
    End Function

    ''' <summary>Completes a request under test (status C): status D. Returns 1, or 0 when the request is unknown or not under test.</summary>
    Private Function JobRequestComplete(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim req = Request(p)
        If req Is Nothing OrElse req("JobStatus").ToString <> "C" Then Return Scalar(0)
        req("JobStatus") = If(Text(p, "JobStatus").Length > 0, Text(p, "JobStatus"), "D")
        req("EditDate") = Now
        Return Scalar(1)
    End Function

    ''' <summary>Stores the reply on a detail of the request and sets the request's status.</summary>
    Private Function JobRequestFeedback(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim req = Request(p)
        If req Is Nothing Then Return Scalar(0)
        Dim d = ds.Tables("JobDetail").Select("JobRequestIdx = " & CInt(req("JobRequestIdx")) & " AND JobDetailIdx = " & Num(p, "JobDetailIdx")).FirstOrDefault
        If d Is Nothing Then Return Scalar(0)
        d("FeedBack") = Text(p, "FeedBack")
        If Text(p, "JobStatus").Length > 0 Then req("JobStatus") = Text(p, "JobStatus")
        req("EditDate") = Now
        Return Scalar(1)
    End Function

    ''' <summary>A program update was released: its requests waiting for it (B) go to test (C). Returns how many.</summary>
    Private Function JobRequestProgramUpdate(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim n As Integer = 0
        For Each r In ds.Tables("JobRequest").Select("ProgramCode = '" & Text(p, "ProgramCode").Replace("'", "''") & "' AND JobStatus = 'B'")
            r("JobStatus") = "C" : r("EditDate") = Now : n += 1
        Next
        Return Scalar(n)
    End Function

    ''' <summary>Ten notes of the program before @StartDate, newest first.</summary>
    Private Function UpdateMemo(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim t = ds.Tables("UpdateMemo")
        Dim dtStart As Date = CDate(p("StartDate"))
        Return Rows(Project(t.AsEnumerable.Where(Function(r) r("ProgramCode").ToString = Text(p, "ProgramCode") AndAlso CDate(r("RegDate")) < dtStart) _
                                         .OrderByDescending(Function(r) CDate(r("RegDate"))).Take(10), t, "EtcMemo", "RegDate"))
    End Function
#End Region

#Region "sender numbers and SMS"
    Private Function CallBackRow(ByVal p As Dictionary(Of String, Object)) As DataRow
        Return ds.Tables("CallBack").AsEnumerable.FirstOrDefault(Function(r) CInt(r("CallBackIdx")) = Num(p, "CallBackIdx") _
            AndAlso r("CompanyKey").ToString = Text(p, "CompanyKey") AndAlso Not CBool(r("DeleteTF")))
    End Function

    Private Function CallBackList(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim t = ds.Tables("CallBack")
        Return Rows(Project(t.AsEnumerable.Where(Function(r) r("CompanyKey").ToString = Text(p, "CompanyKey") AndAlso Not CBool(r("DeleteTF")) _
                                             AndAlso Contains(r, Text(p, "keyword"), "CallBack", "EtcMemo")),
                            t, "CallBackIdx", "CompanyKey", "UserIdx", "EtcMemo", "CallBack", "AuthDiv", "PublicTF", "SuccessTF", "RegDate"))
    End Function

    ''' <summary>@CallBackIdx 0 registers a number (-100 when the company has it already); otherwise updates that record. Returns its CallBackIdx.</summary>
    Private Function CallBackInsert(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim r As DataRow
        If Num(p, "CallBackIdx") = 0 Then
            Dim t = ds.Tables("CallBack")
            If t.AsEnumerable.Any(Function(x) x("CompanyKey").ToString = Text(p, "CompanyKey") AndAlso x("CallBack").ToString = Text(p, "CallBack") AndAlso Not CBool(x("DeleteTF"))) Then Return Scalar(-100)
            r = t.Rows.Add(NextIdx("CallBack", "CallBackIdx"), Text(p, "CompanyKey"), Num(p, "UserIdx"), "", Text(p, "CallBack"), "", False, "", False, False, Now)
        Else
            r = CallBackRow(p)
            If r Is Nothing Then Return Scalar(0)
        End If
        r("EtcMemo") = Text(p, "EtcMemo") : r("AuthDiv") = Text(p, "AuthDiv") : r("PublicTF") = Bool(p, "PublicTF")
        r("AuthLog") = Text(p, "AuthLog") : r("SuccessTF") = Bool(p, "SuccessTF")
        If r("AuthDiv").ToString = "B" AndAlso Not CBool(r("SuccessTF")) Then
            ds.Tables("ArsCall").Rows.Add(r("CallBackIdx"), r("CompanyKey"), r("CallBack"), r("AuthLog"), "1", Now)
        End If
        Return Scalar(CInt(r("CallBackIdx")))
    End Function

    Private Function SmsSend(ByVal p As Dictionary(Of String, Object)) As ProcResult
        Dim intIdx As Integer = NextIdx("Sms", "SmsIdx")
        ds.Tables("Sms").Rows.Add(intIdx, Text(p, "CompanyKey"), Num(p, "UserIdx"), Num(p, "MemberIdx"), Text(p, "MemberName"), Text(p, "SendDiv1"), Text(p, "ProgramCode"),
                                  Text(p, "Phone"), Text(p, "CallBack"), Text(p, "Msg"), Text(p, "Msg_DIV"), Bool(p, "ReserveTF"), If(p.ContainsKey("SendDate"), p("SendDate"), Now), Now)
        Return Scalar(intIdx)
    End Function
#End Region
End Class
