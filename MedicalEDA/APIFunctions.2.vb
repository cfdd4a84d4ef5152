' Exposes three kernel32 functions as shared P/Invoke declarations: two read and write entries in
' INI-style profile files, and one finds the Windows directory.
Imports System.Runtime.InteropServices

Public Class APIFunctions

    ''' <summary>
    ''' SetLastError means a failure code can be read afterwards with Marshal.GetLastWin32Error, and
    ''' lpReturnedString should already hold nSize characters.
    ''' </summary>
    <DllImport("kernel32.dll", EntryPoint:="GetPrivateProfileString", SetLastError:=True)>
    Public Shared Function GetPrivateProfileString(ByVal lpAppName As String,
              ByVal lpKeyName As String, ByVal lpDefault As String,
              ByVal lpReturnedString As System.Text.StringBuilder,
              ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    End Function

    <DllImport("kernel32.dll", EntryPoint:="WritePrivateProfileString", SetLastError:=True)>
    Public Shared Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function

    <DllImport("kernel32.dll", EntryPoint:="GetWindowsDirectory", SetLastError:=True)>
    Public Shared Function GetWindowsDirectory(ByVal lpBuffer As System.Text.StringBuilder, ByVal nSize As Integer) As Integer
    End Function

End Class
