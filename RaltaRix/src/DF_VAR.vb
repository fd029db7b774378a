''' <summary>
''' Holds process-wide shared flags and program identity strings, all false or empty until other
''' code assigns them.
''' </summary>
Public Class DF_VAR
    Public Shared VAR_IS_ADMIN As Boolean = False
    Public Shared VAR_IS_DEBUG As Boolean = False
    Public Shared VAR_PROGRAM_CODE As String = ""
    Public Shared VAR_PROGRAM_CODE_MAIN As String = ""
    Public Shared VAR_PROGRAM_TITLE As String = ""
    Public Shared VAR_PROGRAM_VERSION As String = ""
End Class
