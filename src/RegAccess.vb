Option Strict Off
Option Explicit On
Imports Microsoft.Win32
''' <summary>
''' HKEY_CURRENT_USER の設定値の読み書き
''' </summary>
Module RegAccess
    'レジストリ値の取得（無い場合は空文字）
    Public Function GetReg(ByVal SubKey As String, ByVal Name As String) As String
        ' OpenSubKey without a write flag opens the key read-only. A missing key and a missing
        ' value both give an empty string.
        Dim Key As RegistryKey = Registry.CurrentUser.OpenSubKey(SubKey)
        If Key Is Nothing Then Return ""
        Dim Value As Object = Key.GetValue(Name)
        Key.Close()
        If Value Is Nothing Then Return ""
        Return Value.ToString
    End Function

    'レジストリ値の書込み（キーが無ければ作成）
    Public Sub SetReg(ByVal SubKey As String, ByVal Name As String, ByVal Value As String)
        ' CreateSubKey opens the key for writing and creates it if it is missing. Passing a String
        ' stores the value as text.
        Dim Key As RegistryKey = Registry.CurrentUser.CreateSubKey(SubKey)
        Key.SetValue(Name, Value)
        Key.Close()
    End Sub

    'レジストリ値の削除
    Public Sub DeleteReg(ByVal SubKey As String, ByVal Name As String)
        Dim Key As RegistryKey = Registry.CurrentUser.OpenSubKey(SubKey, True)
        If Key Is Nothing Then Exit Sub
        ' Passing False makes a missing value a no-op instead of an error.
        Key.DeleteValue(Name, False)
        Key.Close()
    End Sub
End Module
