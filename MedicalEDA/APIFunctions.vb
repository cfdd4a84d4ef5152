' Declares three kernel32 functions as shared platform-invoke entry points: reading and writing a
' key in an INI-style profile file, and getting the Windows directory. Callers pass a
' StringBuilder with enough capacity, and that capacity as nSize, to receive text. SetLastError
' keeps the Win32 error available after a failed call.
Imports System.Runtime.InteropServices
Imports System.Text
Public Class APIFunctions

    <DllImport("kernel32.dll", EntryPoint:="GetPrivateProfileString", SetLastError:=True)> _
    Public Shared Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    <DllImport("kernel32.dll", EntryPoint:="WritePrivateProfileString", SetLastError:=True)> _
    Public Shared Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function

    <DllImport("kernel32.dll", EntryPoint:="GetWindowsDirectory", SetLastError:=True)> _
    Public Shared Function GetWindowsDirectory(ByVal lpBuffer As StringBuilder, ByVal nSize As Integer) As Integer
    End Function

End Class
