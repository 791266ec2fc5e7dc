' Stand-in for Windows Script Host's WScript.Shell, which Mono does not have. CreateObject("WScript.Shell")
' makes this class through its ProgId. It holds only the two members the program calls, RegWrite and
' RegRead, and works on the real registry under HKCU through Microsoft.Win32.Registry.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell

    ''' <summary>
    ''' A name that ends in "\" is a key and is created; otherwise the last part is a value under
    ''' that key, written with the kind that type names.
    ''' </summary>
    Public Sub RegWrite(ByVal name As String, ByVal value As Object, Optional ByVal type As String = "REG_SZ")
        Dim keyName As String = KeyPath(name)
        Dim regi As RegistryKey = Registry.CurrentUser.CreateSubKey(keyName)
        If Not name.EndsWith("\") Then
            Select Case type
                Case "REG_DWORD"
                    regi.SetValue(ValueName(name), CInt(value), RegistryValueKind.DWord)
                Case "REG_BINARY"
                    regi.SetValue(ValueName(name), BitConverter.GetBytes(CInt(value)), RegistryValueKind.Binary)
                Case "REG_EXPAND_SZ"
                    regi.SetValue(ValueName(name), CStr(value), RegistryValueKind.ExpandString)
                Case Else
                    regi.SetValue(ValueName(name), CStr(value), RegistryValueKind.String)
            End Select
        End If
        regi.Close()
    End Sub

    ''' <summary>
    ''' Reads a value; a missing key or value throws, as Windows Script Host does.
    ''' </summary>
    Public Function RegRead(ByVal name As String) As Object
        Dim regi As RegistryKey = Registry.CurrentUser.OpenSubKey(KeyPath(name))
        Dim value As Object = Nothing
        If regi IsNot Nothing Then
            value = regi.GetValue(ValueName(name))
            regi.Close()
        End If
        If value Is Nothing Then
            Throw New COMException("レジストリ キー """ & name & """ を開けません。")
        End If
        Return value
    End Function

    Private Shared Function KeyPath(ByVal name As String) As String
        Dim rest As String = name.Substring(name.IndexOf("\") + 1)
        Return rest.Substring(0, rest.LastIndexOf("\"))
    End Function

    Private Shared Function ValueName(ByVal name As String) As String
        Return name.Substring(name.LastIndexOf("\") + 1)
    End Function

End Class
