Imports RaltaRix.StringConstants
Imports RaltaRix.strDefineVariable_DB
Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' These are thin wrappers over DF. Their argument order differs between overloads, so keep the
''' mapping to DF intact when editing.
''' </summary>
Module mdCommonFunction


    '===  Stored Procedure 함수 ========================================================================================

    Public Function fnGetExecProcSELECT(ByVal blnDedugTF As Boolean, blnAdminTF As Boolean, strProgramCode As String, strMeText As String, ByVal ConnectionString As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As DataTable

        'SELECT * FROM TEMP WHERE COL1 = @PARAM1 OR COL1 = @PARAM2

        Return DF.fnGetExecProcSELECT(blnDedugTF, ConnectionString, strMeText, strProc, pa)
    End Function

    ''' <summary>
    ''' Takes ConnectionString before strMeText, unlike fnGetExecProcSELECT. DF receives
    ''' ConnectionString first and strMeText second in every overload.
    ''' </summary>
    Public Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal blnAdminTF As Boolean, ByVal strProgramCode As String, ByVal ConnectionString As String, strMeText As String, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        'INSERT/UPDATE/DELETE
        'INSERT INTO TEMP(ss1,ss2,ss3) VALUES (@PARAM1,@PARAM2,@PARAM3)
        'UPDATE TEMP SET ss3= GETDATE() WHERE COL1 = @PARAM1 OR COL1 = @PARAM2
        Return DF.fnGetExecProcScalar(blnDedugTF, ConnectionString, strMeText, strProc, pa)

    End Function

    ''' <summary>
    ''' Same as the overload above, plus aryDatarRow, which DF receives after strProc and before the
    ''' parameters.
    ''' </summary>
    Public Function fnGetExecProcScalar(ByVal blnDedugTF As Boolean, ByVal blnAdminTF As Boolean, ByVal strProgramCode As String, ByVal ConnectionString As String, strMeText As String, ByVal aryDatarRow As ArrayList, ByVal strProc As String, ByVal ParamArray pa() As SqlParameter) As Object
        'INSERT/UPDATE/DELETE
        'INSERT INTO TEMP(ss1,ss2,ss3) VALUES (@PARAM1,@PARAM2,@PARAM3)
        'UPDATE TEMP SET ss3= GETDATE() WHERE COL1 = @PARAM1 OR COL1 = @PARAM2
        Return DF.fnGetExecProcScalar(blnDedugTF, ConnectionString, strMeText, strProc, aryDatarRow, pa)

    End Function


    '========================================================================================================================================

    Public Function fnMessageBox(ByVal MsgType As DF.MessageType, ByVal strAddMessage As String) As Boolean

        ' The caption is always "확인", so callers choose only the type and the text.
        Return DF.fnMessageBox(MsgType, strAddMessage, "확인")

    End Function


End Module
