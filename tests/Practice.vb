Imports System.Data.Odbc
Imports System.Text
Imports VDDSImgExp

''' <summary>
''' A practice as the programs find it: EDA.ini in the user's settings folder (XDG_CONFIG_HOME), the
''' data folder with daten.mdb and pictures, a temp folder and an exchange file. The programs run
''' as their own processes under Mono, as the practice software starts them.
''' </summary>
Public Class Practice
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "eda-test-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Daten As String = Path.Combine(Root, "daten")
    Public ReadOnly Temp As String = Path.Combine(Root, "tmp")
    Public ReadOnly Exchange As String = Path.Combine(Root, "vdds.ini")
    Public ReadOnly SettingsFile As String = Path.Combine(Root, "config", "Galnodex", "EDA.ini")
    Public Shared ReadOnly BinDir As String = Path.GetDirectoryName(GetType(Practice).Assembly.Location)

    Public Sub New()
        Directory.CreateDirectory(Daten)
        Directory.CreateDirectory(Temp)
        Directory.CreateDirectory(Path.GetDirectoryName(SettingsFile))
        File.Copy(Path.Combine(BinDir, "daten_initial_v1.dat"), Path.Combine(Daten, "daten.mdb"))
        ' The demo month runs, as the first start leaves it.
        Sql("update v_modul set Aktiv = 1, Demo_Aktiv = 1, Demo_bis = ?", Format(DateAdd(DateInterval.Month, 1, Now), "Short Date"))
        File.WriteAllText(SettingsFile, "[Allgemein]" & vbCrLf & "Datenpfad=" & Daten & vbCrLf & "PatientDataInterface=VDDSMedia" & vbCrLf)
    End Sub

    ''' <summary>Runs one statement on daten.mdb with its values as parameters.</summary>
    Public Function Sql(statement As String, ParamArray values() As Object) As Object
        Using con As New OdbcConnection("Driver=SQLite3;Database=" & Path.Combine(Daten, "daten.mdb"))
            con.Open()
            Using cmd As New OdbcCommand(statement, con)
                For Each v In values
                    cmd.Parameters.AddWithValue("p" & cmd.Parameters.Count, v)
                Next
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' A patient with picture records; a picture whose content is Nothing has a record but no file.
    ''' Returns the T_Texte numbers.
    ''' </summary>
    Public Function AddPictures(patnummer As Integer, ParamArray pictures() As KeyValuePair(Of String, String)) As List(Of Long)
        Sql("insert into patient (patnummer, Nachname) values (?, 'Muster')", patnummer)
        Dim nummer = CLng(Sql("select max(nummer) from patient"))
        Dim folder = "1\" & patnummer.ToString("000000") & "\01\"
        Directory.CreateDirectory(Path.Combine(Daten, "1", patnummer.ToString("000000"), "01"))
        Dim ids As New List(Of Long)
        For Each p In pictures
            If p.Value IsNot Nothing Then File.WriteAllText(Path.Combine(Daten, "1", patnummer.ToString("000000"), "01", p.Key), p.Value)
            Sql("insert into T_Texte (Mandant, pat_nummer, Kategorie, Filenamen, PfadFile) values (1, ?, 5, ?, ?)", nummer, p.Key, folder & p.Key)
            ids.Add(CLng(Sql("select max(nummer) from T_Texte")))
        Next
        Return ids
    End Function

    Public Shared Function Picture(name As String, content As String) As KeyValuePair(Of String, String)
        Return New KeyValuePair(Of String, String)(name, content)
    End Function

    ''' <summary>Runs the program on the command line given; returns its exit code.</summary>
    Public Function Run(program As String, commandLine As String) As Integer
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(BinDir, program) & """ " & commandLine)
        start.UseShellExecute = False
        start.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(Root, "config")
        start.EnvironmentVariables("TMPDIR") = Temp
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(start)
            Assert.True(p.WaitForExit(60000), program & " did not end")
            Return p.ExitCode
        End Using
    End Function

    ''' <summary>An entry of an INI file as the programs read it.</summary>
    Public Shared Function Entry(file As String, section As String, key As String) As String
        Dim result As New StringBuilder(254)
        APIFunctions.GetPrivateProfileString(section, key, "", result, result.Capacity, file)
        Return result.ToString()
    End Function

    ''' <summary>
    ''' Points MedicalEDA, run in this process, at the practice's data folder and opens its data file
    ''' anew; the caller sets the program's other settings (PatientDataInterface before this).
    ''' </summary>
    Public Sub OpenInProgram()
        With MedicalEDA.mdlVariablen._BELLATIA_Main_Config
            .Datenbankpfad = Daten & "\"
            .Datenpfad_bilder = Daten & "\"
        End With
        MedicalEDA.mdlDatenbank.OLEConection = Nothing
        MedicalEDA.mdlDatenbank.DB_Open()
    End Sub

    ''' <summary>Lets the forms of this thread run until done; fails with what after 20 seconds.</summary>
    Public Shared Sub Pump(done As Func(Of Boolean), what As String)
        Dim until = Now.AddSeconds(20)
        Do Until done()
            Assert.True(Now < until, what)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>A control that the form keeps private.</summary>
    Public Shared Function Part(Of T)(form As Form, name As String) As T
        Return CType(form.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Root, True)
    End Sub

End Class

''' <summary>
''' The tests that run MedicalEDA's forms in this process: one at a time, since the program's settings
''' are module state, and behind the imaging toolkit's expiry check, which the stand-in is set past once.
''' </summary>
<CollectionDefinition("MedicalEDA")>
Public Class BehindTheToolkitCheck
    Implements ICollectionFixture(Of BehindTheToolkitCheck)

    Public Sub New()
        Support.KernelExpired = False
    End Sub

End Class
