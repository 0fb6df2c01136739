' Reads and writes string and DWORD values under HKEY_CURRENT_USER. Each call opens the subkey,
' does one operation, closes it and turns any exception into a result: reads give "" or 0, and
' writes give 0 on success and -1 on failure. Callers therefore cannot tell a missing key from a
' stored empty or zero value.
Option Strict Off
Option Explicit On
'***************************************************************************************
' 機能：basOpeReg
'       レジストリ（HKEY_CURRENT_USER）の読み書き
'       キー・値が無いときは "" / 0 を返す
'***************************************************************************************
Module basOpeReg

    Public Function GetRegValue(ByVal strSubKey As String, ByVal strName As String) As String
        Try
            Dim cu As Microsoft.Win32.RegistryKey
            'サブキーを読み取り用で開く
            cu = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strSubKey)
            '文字列の値を取得する
            GetRegValue = CType(cu.GetValue(strName, ""), String)
            cu.Close()
        Catch ex As Exception
            ' A missing subkey makes OpenSubKey return Nothing, so GetValue throws and lands here.
            ' A missing value under an existing key returns the "" default without an exception.
            GetRegValue = ""
        End Try
    End Function

    Public Function GetRegWORD(ByVal strSubKey As String, ByVal strName As String) As Integer
        Try
            Dim cu As Microsoft.Win32.RegistryKey
            cu = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(strSubKey)
            'DWORD値を取得する
            GetRegWORD = CInt(cu.GetValue(strName, 0))
            cu.Close()
        Catch ex As Exception
            ' Reached when the subkey is missing or CInt cannot convert the stored value, such as
            ' the string "abc". Both cases give 0, the same as a stored 0.
            GetRegWORD = 0
        End Try
    End Function

    ' 戻値：0 = 正常、-1 = 失敗
    Public Function SetRegValue(ByVal strSubKey As String, ByVal strName As String, ByVal strValue As String) As Integer
        Try
            Dim cu As Microsoft.Win32.RegistryKey
            'サブキーを書き込み用で開く（無ければ作成）
            cu = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strSubKey)
            ' The String kind stores REG_SZ and replaces an existing value of another kind under
            ' the same name.
            cu.SetValue(strName, strValue, Microsoft.Win32.RegistryValueKind.String)
            cu.Close()
            SetRegValue = 0
        Catch ex As Exception
            ' A failure such as denied write access is reported only through this -1.
            SetRegValue = -1
        End Try
    End Function

    ' 戻値：0 = 正常、-1 = 失敗
    Public Function SetRegWORD(ByVal strSubKey As String, ByVal strName As String, ByVal lngValue As Integer) As Integer
        Try
            Dim cu As Microsoft.Win32.RegistryKey
            cu = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(strSubKey)
            ' The DWord kind stores the Integer as a 32-bit value, so negative numbers are kept as
            ' their two's-complement bits.
            cu.SetValue(strName, lngValue, Microsoft.Win32.RegistryValueKind.DWord)
            cu.Close()
            SetRegWORD = 0
        Catch ex As Exception
            SetRegWORD = -1
        End Try
    End Function

End Module
