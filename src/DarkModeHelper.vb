Imports System.Runtime.InteropServices

''' <summary>
''' Asks Windows 10 (1809 and later) for a dark title bar. Anywhere else nothing is called.
''' </summary>
Public Module DarkModeHelper

    <DllImport("dwmapi.dll")>
    Private Function DwmSetWindowAttribute(hwnd As IntPtr, attr As Integer, ByRef attrValue As Integer, attrSize As Integer) As Integer
    End Function

    ''' <summary>
    ''' Returns True when Windows took the setting. The attribute is 19 before build 18985 and 20
    ''' from it on.
    ''' </summary>
    Public Function UseImmersiveDarkMode(handle As IntPtr, enabled As Boolean) As Boolean
        Dim os As OperatingSystem = Environment.OSVersion
        If os.Platform <> PlatformID.Win32NT OrElse os.Version < New Version(10, 0, 17763) Then Return False
        Dim attribute As Integer = If(os.Version.Build >= 18985, 20, 19)
        Dim useDark As Integer = If(enabled, 1, 0)
        Return DwmSetWindowAttribute(handle, attribute, useDark, 4) = 0
    End Function
End Module
