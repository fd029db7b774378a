' Fills a combo box by passing a connection string, the target control and a stored procedure name
' to DF_Combo.fnSetComboAuto, and returns the DataTable it gives back.
Imports System.Data.SqlClient

Module FUNC_SETCOMBO

    ''' <summary>
    ''' When AllTF is True the caption argument is "프로그램구분"; when it is False an empty string is
    ''' passed instead.
    ''' </summary>
    Public Function fnSetComboProgramCode(ByVal TargetCombo As ComboBox, ByVal strConnection As String, ByVal AllTF As Boolean, ByVal strProgramCode As String) As System.Data.DataTable
        Return DF_Combo.fnSetComboAuto(False, False, "RaltaRix", "0.1" _
                                       , strConnection, TargetCombo, IIf(AllTF = False, "", "프로그램구분"), "" _
                                       , "PJ_PublicServiceDB..USP_Program_SELECT_FOR_Combo" _
                                       , New SqlParameter("@ProgramCode", strProgramCode))
    End Function
    Public Function fnSetComboCompanyKey(ByVal TargetCombo As ComboBox, ByVal strConnection As String, ByVal AllTF As Boolean) As System.Data.DataTable
        Return DF_Combo.fnSetComboAuto(False, False, "RaltaRix", "0.1" _
                                       , strConnection, TargetCombo, "업체", "" _
                                       , "PJ_PublicServiceDB..USP_Company_SELECT_FOR_Combo")
    End Function
End Module
