' Stand-in for Internet Explorer (ProgId InternetExplorer.Application), a host program that can't be
' had here. Mono's CreateObject finds this class by its ProgId in the assemblies beside the program.
' It shows nothing: each navigation is recorded, address and posted body, in Navigations and as one
' line "address<TAB>body" in todaydo-browser.log in the temporary folder.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("InternetExplorer.Application")>
Public Class InternetExplorer
    Public Shared ReadOnly Navigations As New List(Of String())
    Public Shared ReadOnly LogFile As String = Path.Combine(Path.GetTempPath, "todaydo-browser.log")

    Public Property Visible As Boolean

    Public Sub Navigate2(ByVal URL As Object, Optional ByVal Flags As Object = Nothing, Optional ByVal TargetFrameName As Object = Nothing,
                         Optional ByVal PostData As Object = Nothing, Optional ByVal Headers As Object = Nothing)
        Dim strBody As String = ""
        If TypeOf PostData Is Byte() Then strBody = Encoding.ASCII.GetString(DirectCast(PostData, Byte()))
        SyncLock Navigations
            Navigations.Add({CStr(URL), strBody})
            File.AppendAllText(LogFile, CStr(URL) & ControlChars.Tab & strBody & Environment.NewLine)
        End SyncLock
    End Sub
End Class
