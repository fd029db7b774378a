''' <summary>
''' Reads simple facts about a file path: name and extension by splitting the text, version from the
''' file's version resource, size by reading all its bytes, and last-write or creation time from the
''' file system, with the current time returned when the file does not exist.
''' </summary>
Public Class DF_FILE_INFO

    Public Shared Function fnFileName(ByVal strFile As String) As String
        Dim strReturn As String
        ' Returns the text after the last backslash; a path without one comes back whole, and a
        ' trailing backslash gives an empty string.
        strReturn = strFile.Split("\"c)(strFile.Split("\"c).Length - 1)
        Return strReturn
    End Function

    Public Shared Function fnFileType(ByVal strFile As String) As String
        Dim strReturn As String
        If strFile.Split("."c).Length > 1 Then
            ' Returns the text after the last dot, without the dot; "a.tar.gz" gives "gz".
            strReturn = strFile.Split("."c)(strFile.Split("."c).Length - 1)
        Else
            strReturn = ""
        End If
        Return strReturn
    End Function
    Public Shared Function fnFileVersion(ByVal strFile As String) As String
        Dim strReturn As String
        strReturn = System.Diagnostics.FileVersionInfo.GetVersionInfo(strFile).FileVersion
        Return strReturn
    End Function

    Public Shared Function fnFileSize(ByVal strFile As String) As Integer
        Dim strReturn As Integer
        ' Loads the whole file into memory to count its bytes, and throws if the file is missing.
        strReturn = System.IO.File.ReadAllBytes(strFile).Length
        Return strReturn
    End Function

    Public Shared Function fnFileMakeDate(ByVal strFile As String) As DateTime
        Dim strReturn As DateTime = Now
        If System.IO.File.Exists(strFile) Then
            ' Returns the last write time, the same value as fnFileLastWriteTime.
            strReturn = System.IO.File.GetLastWriteTime(strFile)
        End If
        Return strReturn
    End Function

    Public Shared Function fnFileLastWriteTime(ByVal strFile As String) As DateTime
        Dim strReturn As DateTime = Now
        If System.IO.File.Exists(strFile) Then
            strReturn = System.IO.File.GetLastWriteTime(strFile)
        End If
        Return strReturn
    End Function

    Public Shared Function fnFileCreationTime(ByVal strFile As String) As DateTime
        Dim strReturn As DateTime = Now
        If System.IO.File.Exists(strFile) Then
            strReturn = System.IO.File.GetCreationTime(strFile)
        End If
        Return strReturn
    End Function

End Class
