Imports System.Text
Imports VDDSImgExp

''' <summary>
''' The INI rules that the settings file and the exchange files rest on, through the programs'
''' APIFunctions and the kernel32 stand-in.
''' </summary>
Public Class Kernel32Tests
    Implements IDisposable

    Private ReadOnly _file As String = Path.Combine(Path.GetTempPath(), "eda-ini-" & Guid.NewGuid().ToString("N"), "EDA.ini")

    Public Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(_file))
    End Sub

    Private Function Read(section As String, key As String, def As String, size As Integer, ByRef value As String) As Integer
        Dim result As New StringBuilder(size)
        Dim n = APIFunctions.GetPrivateProfileString(section, key, def, result, size, _file.Replace("/", "\"))
        value = result.ToString()
        Return n
    End Function

    <Fact>
    Public Sub Reading_ignores_case_and_blanks_strips_quotes_and_falls_back_to_the_default()
        File.WriteAllText(_file, "; comment" & vbCrLf & "[Allgemein]" & vbCrLf & "  Datenpfad =  C:\Daten  " & vbCrLf &
                          "Sprache=""Deutsch""" & vbCrLf & "[Other]" & vbCrLf & "Key=x" & vbCrLf)
        Dim value As String = Nothing

        Assert.Equal(8, Read("ALLGEMEIN", "datenpfad", "", 254, value))
        Assert.Equal("C:\Daten", value)
        Read("Allgemein", "Sprache", "", 254, value)
        Assert.Equal("Deutsch", value)
        Assert.Equal(3, Read("Allgemein", "Key", "def  ", 254, value))
        Assert.Equal("def", value)
        Assert.Equal(4, Read("Allgemein", "Datenpfad", "", 5, value))
        Assert.Equal("C:\D", value)
    End Sub

    <Fact>
    Public Sub Writing_creates_file_section_and_key_and_replaces_a_value_in_place()
        Dim windowsPath = _file.Replace("/", "\")
        Assert.NotEqual(0, APIFunctions.WritePrivateProfileString("Allgemein", "Datenpfad", "/daten", windowsPath))
        APIFunctions.WritePrivateProfileString("MMOIDS", "Ready", "0", windowsPath)
        APIFunctions.WritePrivateProfileString("Allgemein", "Sprache", "Deutsch", windowsPath)
        APIFunctions.WritePrivateProfileString("mmoids", "READY", "1", windowsPath)

        Assert.Equal({"[Allgemein]", "Datenpfad=/daten", "Sprache=Deutsch", "[MMOIDS]", "READY=1", ""},
                     File.ReadAllText(_file).Split({vbCrLf}, StringSplitOptions.None))
        Assert.Equal(0, APIFunctions.WritePrivateProfileString("A", "B", "C", windowsPath & ".missing\x.ini"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Path.GetDirectoryName(_file), True)
    End Sub

End Class
