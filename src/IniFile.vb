' Wraps the Windows ANSI profile-string calls to read and write values in the INI file at Path,
' which every call passes straight to kernel32.
Imports System.Text

Public Class IniFile
    Public Property Path As String

    Public Sub New(ByVal IniPath As String)
        Path = IniPath
    End Sub

    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String,
    ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder,
    ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' An absent section or key gives an empty string because of the empty default, and values
    ''' longer than the 255-character buffer come back truncated.
    ''' </summary>
    Public Function ReadValue(ByVal section As String, ByVal key As String) As String
        Dim RetVal As New StringBuilder(255)
        GetPrivateProfileString(section, key, "", RetVal, 255, Path)
        Return RetVal.ToString
    End Function

    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String,
    <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' The API's result is ignored, so a failed write goes unreported.
    ''' </summary>
    Public Sub WriteValue(ByVal section As String, ByVal key As String, ByVal value As String)
        WritePrivateProfileString(section, key, value, Path)
    End Sub

End Class
