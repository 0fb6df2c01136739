''' <summary>
''' Holds process-wide licensing state for other modules: fixed switches and pass names, the SP_MODE
''' value that Sp_Pro_Menu_Check tests, the license object, user fields, and a 37-slot key table.
''' </summary>
Module Protect

    Public Const Protect_Sw As Integer = 1
    Public SP_MODE As Integer
    Public Const gPassName1 As String = "WJOS2"
    Public Const gPassName2 As String = "WJOF2"
    Public Const Cheng_Code As String = "CHANGE_CODE_TABLE_PLACEHOLDER"
    Public Srial_No As String
    Public Const ModeNotNet As Boolean = False
    Public g_WebLicense As AECLicense2.Class1
    Public g_UserID As String
    Public g_UserPass As String
    Public g_UserName As String
    Public g_PDC As Integer
    Public g_UserPcno As String
    Public g_VerCheckFlag As Boolean
    Public gPassName As String
    Public key_tbl(36) As String

End Module
