' Declares kernel32 functions to load a native library with flags, find an exported function in it
' by name, and free it; all three use the same module handle.
Imports System.Runtime.InteropServices

Class DllHandling

    <DllImport("kernel32.dll")> _
    Public Shared Function LoadLibraryEx(ByVal lpFileName As String, ByVal hReservedNull As IntPtr, ByVal dwFlags As LoadLibraryFlags) As IntPtr
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)> _
    Public Shared Function FreeLibrary(ByVal hModule As IntPtr) As Boolean
    End Function

    Declare Function GetProcAddress Lib "kernel32.dll" (ByVal hModule As IntPtr, procName As String) As IntPtr

End Class
