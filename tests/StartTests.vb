Imports MedicalEDA

''' <summary>
''' MedicalEDA's start: frmMain, the program's own instance (My.Forms.frmMain), runs in this
''' process under Xvfb. A timer answers each dialog that the start opens, through the dialog's own
''' buttons; message boxes are closed.
''' </summary>
<Collection("MedicalEDA")>
Public Class StartTests
    Implements IDisposable

    Private ReadOnly practice As New Practice
    Private ReadOnly oldConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
    Private main As frmMain

    Public Sub New()
        ' What a new process of the program starts with; EDA.ini is looked up under XDG_CONFIG_HOME.
        _BELLATIA_Main_Config = New BELLATIA_Main_Config_Struct
        OLEConection = Nothing
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(practice.Root, "config"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConfig)
        practice.Dispose()
    End Sub

    ''' <summary>
    ''' The settings of a later start; no practice software (the command line is the runner's), and
    ''' other copies of the program (EDAAutoClose=0 ends them) are left running.
    ''' </summary>
    Private Sub MakeSettings()
        File.WriteAllText(practice.SettingsFile, "[Allgemein]" & vbCrLf & "Datenpfad=" & practice.Daten & vbCrLf &
            "Sprache=Deutsch" & vbCrLf & "ErsterProgrammstartKonfig=True" & vbCrLf & "MEDAVersion=2" & vbCrLf &
            "EDAAutoClose=1" & vbCrLf & "Pos_Main_Left=120" & vbCrLf & "Pos_Main_Top=80" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Runs the main window until it closes; onShown runs once it is shown with no dialog open.
    ''' Returns the dialogs in the order they opened. Answers are posted, so that the timer ticks
    ''' on in the dialogs they open.
    ''' </summary>
    Private Function Run(onShown As Action, Optional confirmSettings As Boolean = True) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New HashSet(Of Form)
        main = Global.MedicalEDA.My.MyProject.Forms.frmMain
        Dim shown = False
        AddHandler main.Shown, Sub() shown = True
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not answered.Contains(f))
                If dialog Is Nothing Then
                    If shown AndAlso answered.Add(main) Then main.BeginInvoke(onShown)
                    Return
                End If
                answered.Add(dialog)
                seen.Add(If(dialog.GetType.Namespace = "MedicalEDA", dialog.GetType.Name, "MsgBox " & dialog.Text))
                Dim answer As Action = AddressOf dialog.Close
                If TypeOf dialog Is frmLanguage Then
                    answer = AddressOf DirectCast(dialog, frmLanguage).btn_OK.PerformClick
                ElseIf TypeOf dialog Is frmFirstConfig Then
                    DirectCast(dialog, frmFirstConfig).txt_Datenpfad.Text = practice.Daten
                    answer = AddressOf DirectCast(dialog, frmFirstConfig).btn_weiter.PerformClick
                ElseIf TypeOf dialog Is frmConfig AndAlso confirmSettings Then
                    answer = AddressOf DirectCast(dialog, frmConfig).cmd_OK.PerformClick
                End If
                dialog.BeginInvoke(answer)
            End Sub
        timer.Start()
        Application.Run(main)
        timer.Dispose()
        Return seen
    End Function

    <Fact>
    Public Sub Starts_from_its_settings_on_the_patient_tab_unlicensed()
        MakeSettings()

        Dim seen = Run(Sub() main.Close())

        ' The demo month runs: the start says until when, and so does the status bar.
        Assert.Equal({"MsgBox Demo"}, seen)
        Assert.StartsWith("Demoversion gültig bis", main._Lizenz.Text)
        Assert.True(main.btn_Tab_Patient.Checked)
        Assert.Equal("Patient   ", main.btn_Tab_Patient.Text)
    End Sub

    <Fact>
    Public Sub A_language_that_the_language_file_lacks_is_asked_and_the_chosen_one_is_used()
        MakeSettings()
        File.WriteAllText(practice.SettingsFile, File.ReadAllText(practice.SettingsFile).Replace("Sprache=Deutsch", "Sprache=Klingonisch"))

        Dim seen = Run(Sub() main.Close())

        Assert.Equal({"frmLanguage", "MsgBox Demo"}, seen)
        Assert.Equal("Deutsch", Practice.Entry(practice.SettingsFile, "Allgemein", "Sprache"))
        Assert.Equal(1, _BELLATIA_Main_Config._SprachNr)
    End Sub

    <Fact>
    Public Sub The_toolkit_s_expiry_check_stops_the_main_window_and_the_capture_window()
        MakeSettings()
        Support.KernelExpired = True
        Try
            Dim seen = Run(Sub() main.Close(), False)

            ' No language, start view or demo message: with no settings read, the settings open.
            Assert.Equal({"frmConfig"}, seen)
            Assert.Equal(0, _BELLATIA_Main_Config._SprachNr)
            Assert.False(main.btn_Tab_Patient.Checked)
            Using capture As New frmVideo
                capture.Show()
                Assert.Empty(capture.Controls.OfType(Of Leadtools.Multimedia.CaptureCtrl))
            End Using
        Finally
            Support.KernelExpired = False
        End Try
    End Sub

    <Fact>
    Public Sub Opens_where_it_was_closed()
        MakeSettings()
        Dim opened As Point

        Run(Sub()
                opened = main.RestoreBounds.Location
                main.WindowState = FormWindowState.Normal
                main.Location = New Point(150, 90)
                main.BeendenToolStripMenuItem.PerformClick()
            End Sub)

        Assert.Equal(New Point(120, 80), opened)
        Assert.Equal("150", Practice.Entry(practice.SettingsFile, "Allgemein", "Pos_Main_Left"))
        Assert.Equal("90", Practice.Entry(practice.SettingsFile, "Allgemein", "Pos_Main_Top"))
    End Sub

    <Fact>
    Public Sub First_start_asks_the_language_sets_up_the_data_folder_and_starts_the_demo()
        File.Delete(practice.SettingsFile)
        Directory.Delete(practice.Daten, True)

        Dim seen = Run(Sub()
                       End Sub)

        Assert.Equal({"frmLanguage", "frmFirstConfig"}, seen.Take(2))
        Assert.Contains("frmConfig", seen)
        Assert.StartsWith("Demoversion gültig bis", main._Lizenz.Text)
        Assert.Equal("Deutsch", Practice.Entry(practice.SettingsFile, "Allgemein", "Sprache"))
        Assert.Equal("True", Practice.Entry(practice.SettingsFile, "Allgemein", "ErsterProgrammstartKonfig"))
        ' The wizard copied daten_initial_v1.dat, renamed the first tab and started the demo month.
        Assert.Equal("Bilder", practice.Sql("select stext from s_tabreiter where art = 1 and sortierung = 1"))
        Assert.Equal(1L, CLng(practice.Sql("select Demo_aktiv from v_modul where ModulNr = 8001")))
    End Sub

    <Fact>
    Public Sub A_data_file_that_could_not_be_opened_is_opened_by_the_next_command()
        Dim data = Path.Combine(practice.Daten, "daten.mdb")
        File.Move(data, data & ".away")
        practice.OpenInProgram()
        File.Move(data & ".away", data)

        Assert.True(DB_Command("insert into s_texte(stext,art,sBeschreibung) select 'Kiefer',1001,''", "I"))

        DB_close()
        Assert.Equal(1L, CLng(practice.Sql("select count(*) from s_texte where stext = 'Kiefer'")))
    End Sub

End Class
