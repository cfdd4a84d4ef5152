Imports System.Reflection
Imports EDA = MedicalEDA
Imports UVC = WindowsApplication1

''' <summary>
''' The UVC capture window of MedicalEDA, the UVC capture program WindowsApplication1, the light,
''' the Ant camera: their forms and modules in this process, over the device stand-ins
''' beside the test (Application.StartupPath is tests/bin).
''' </summary>
<Collection("MedicalEDA")>
Public Class CaptureDeviceTests

    ''' <summary>
    ''' Entry points of the camera library beside the test. The Ant test calls standIn_plug with 0
    ''' to unplug the camera and 1 to plug it back in, and standIn_whiteBalances returns a count of
    ''' white balances received.
    ''' </summary>
    Declare Function standIn_plug Lib "ANTCamOSDLL/ANTCamOSDLL1.dll" (present As Integer) As Integer
    Declare Function standIn_whiteBalances Lib "ANTCamOSDLL/ANTCamOSDLL1.dll" () As Integer

    ''' <summary>A click on a thumbnail, answering the question that follows with Yes.</summary>
    Private Shared Sub ClickAndConfirm(box As PictureBox)
        ' The question opens modally inside the click, so this timer ticks in the dialog's message
        ' loop. It answers the first modal form with Yes and stops.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then t.Stop() : f.DialogResult = DialogResult.Yes : Exit For
                               Next
                           End Sub
        t.Start()
        ' OnClick is protected, so reflection raises the thumbnail's Click. The call returns only
        ' after the question has been answered.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
        t.Dispose()
    End Sub

    Private Shared Sub UseSettings(p As Practice)
        ' Points the per-user configuration folder into the practice root, where Mono looks when
        ' XDG_CONFIG_HOME is set.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(p.Root, "config"))
        EDA.mdlVariablen._BELLATIA_Main_Config._LocalSettingsFileEDA = p.SettingsFile
        ' WindowsApplication1's controls load their own copy of the settings when they find none.
        UVC.mdlVariablen._BELLATIA_Main_Config._LocalSettingsFileEDA = ""
        ' The initial settings are copied in without their "[Allgemein]" header, so their keys
        ' continue the section the settings file already ends in instead of opening a second one.
        File.AppendAllText(p.SettingsFile, "Sprache=Deutsch" & vbCrLf & File.ReadAllText(Path.Combine(Practice.BinDir, "daten_initial_v1.ini")).Replace("[Allgemein]", ""))
    End Sub

    <Fact>
    Public Sub UVC_window_saves_a_snapshot_into_the_tab_with_its_row_and_a_thumbnail_click_deletes_both()
        Using p As New Practice()
            UseSettings(p)
            Directory.CreateDirectory(Path.Combine(p.Daten, "1", "000001", "01"))
            With EDA.mdlVariablen._BELLATIA_Main_Config
                .Datenpfad_aktuell = p.Daten & "\1\000001\01\"
                .PatientData_PAT_NUMMER = 1
                .Behandler = 1
                .Videoquelle_Current.Videoquelle = "Stand-in camera"
                ' BildTyp JPG makes the snapshot a .jpg file, which the listing below filters on.
                .Videoquelle_Current.BildTyp = "JPG"
            End With
            p.OpenInProgram()
            Using f As New EDA.frmVideoUVC()
                f.Show()
                ' The connection group appears on a right click on the close button.
                f.GroupBox1.Visible = True
                ' Connects before triggering; the snapshot is awaited by pumping until the first
                ' preview shows it.
                Practice.Part(Of Button)(f, "connectButton").PerformClick()
                Practice.Part(Of Button)(f, "triggerButton").PerformClick()
                Practice.Pump(Function() f.Preview_Box_1.Image IsNot Nothing, "no snapshot")
                Dim files = Directory.GetFiles(Path.Combine(p.Daten, "1", "000001", "01"), "*.jpg")
                Assert.Single(files)
                Dim name = Path.GetFileName(files(0))
                ' Exactly one row must tie the file name to its relative path.
                Assert.Equal(1L, CLng(p.Sql("select count(*) from T_Texte where pat_nummer = 1 and Filenamen = ? and PfadFile = ?", name, "1\000001\01\" & name)))

                ' The confirmed click removes the file, every T_Texte row and the preview image.
                ClickAndConfirm(f.Preview_Box_1)
                Assert.False(File.Exists(files(0)))
                Assert.Equal(0L, CLng(p.Sql("select count(*) from T_Texte")))
                Assert.Null(f.Preview_Box_1.Image)

                ' A second snapshot in the same second is kept beside the first.
                Practice.Part(Of Button)(f, "triggerButton").PerformClick()
                Practice.Pump(Function() f.Preview_Box_1.Image IsNot Nothing, "no snapshot")
                Practice.Part(Of Button)(f, "triggerButton").PerformClick()
                Practice.Pump(Function() f.Preview_Box_2.Image IsNot Nothing, "no second snapshot")
                ' Two files and two distinct names in T_Texte: the second snapshot gets a name of
                ' its own.
                Assert.Equal(2, Directory.GetFiles(Path.Combine(p.Daten, "1", "000001", "01"), "*.jpg").Length)
                Assert.Equal(2L, CLng(p.Sql("select count(distinct Filenamen) from T_Texte")))
                f.Close()
            End Using
            ' The program's database connection is closed before the practice is disposed.
            EDA.mdlDatenbank.DB_close()
        End Using
    End Sub

    <Fact>
    Public Sub UVC_program_saves_a_camera_snapshot_lists_and_deletes_it_and_requests_a_white_balance()
        Using p As New Practice()
            UseSettings(p)
            ' With VideoWhiteB set, the window shows its white-balance button, as asserted below.
            EDA.APIFunctions.WritePrivateProfileString("Allgemein", "VideoWhiteB", "True", p.SettingsFile)
            Using f As New UVC.frmUVCVideo()
                f.Show()
                ' The folder comes from the command line, which here is the test runner's.
                GetType(UVC.frmUVCVideo).GetField("_Datenpfad_aktuell", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, p.Temp & "/")
                ' Waits until the device delivers snapshots before triggering.
                Practice.Pump(Function() f.videoDevice.ProvideSnapshots, "not connected")
                ' The camera's own snapshot button.
                f.videoDevice.SimulateTrigger()
                Practice.Pump(Function() f.Preview_Box_1.Image IsNot Nothing, "no snapshot")
                Dim files = Directory.GetFiles(p.Temp, "*.jpg")
                Assert.Single(files)
                ' The preview image's Tag carries the full path of the saved file.
                Assert.Equal(files(0), f.Preview_Box_1.Image.Tag)

                ClickAndConfirm(f.Preview_Box_1)
                ' The whole temporary folder must be empty, not only free of JPEGs.
                Assert.Empty(Directory.GetFiles(p.Temp))
                Assert.Null(f.Preview_Box_1.Image)

                ' A second snapshot in the same second is kept beside the first.
                f.videoDevice.SimulateTrigger()
                Practice.Pump(Function() f.Preview_Box_1.Image IsNot Nothing, "no snapshot")
                f.videoDevice.SimulateTrigger()
                Practice.Pump(Function() f.Preview_Box_2.Image IsNot Nothing, "no second snapshot")
                Assert.Equal(2, Directory.GetFiles(p.Temp, "*.jpg").Length)

                Assert.True(f.btnWBAuto.Visible)
                f.btnWBAuto.PerformClick()
                ' The click only leaves btn_Whitebalance=1 in the settings file. In the Ant test,
                ' frmMain's timer acts on that flag and writes 0 back.
                Assert.Equal("1", Practice.Entry(p.SettingsFile, "Allgemein", "btn_Whitebalance"))
                f.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub UVC_program_takes_its_folder_from_the_first_argument()
        Using p As New Practice()
            UseSettings(p)
            Dim folder = Path.Combine(p.Temp, "neu") & "/"
            ' Starts the program as a separate Mono process, with the not yet existing folder as
            ' its first argument and the switches after it.
            Dim start As New ProcessStartInfo("mono", """" & Path.Combine(Practice.BinDir, "WindowsApplication1.exe") & """ " & folder & " /VideoMax=True /Strobo=False /Video=Stand-in camera")
            start.UseShellExecute = False
            start.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(p.Root, "config")
            ' MONO_IOMAP=all lets Mono map backslash paths and differences in file name case.
            start.EnvironmentVariables("MONO_IOMAP") = "all"
            Using program = Process.Start(start)
                ' Also stops waiting if the program exits, so a crash ends the wait early.
                Practice.Pump(Function() Directory.Exists(folder) OrElse program.HasExited, "no folder")
                ' The program keeps running after it creates the folder, so it is killed here.
                If Not program.HasExited Then program.Kill()
            End Using
            Assert.True(Directory.Exists(folder))
        End Using
    End Sub

    <Fact>
    Public Sub Light_is_found_and_takes_its_current_and_the_settings_window_saves_the_start_mode()
        Using p As New Practice()
            UseSettings(p)
            Using host As New Form, strobo As New UVC.UcoStrobo
                Dim serial As String = Nothing
                AddHandler strobo._USBLIGHTDeviceChange, Sub(light, strobe, sernr) serial = sernr
                host.Controls.Add(strobo)
                host.Show()
                ' Starting finds the light and reports its serial number through the device-change
                ' event, which writes it into serial.
                strobo._StartStrobo()
                Assert.Equal("00000002", serial)
                ' L at the bar's lower end keeps it there.
                strobo.TrackBar1.Value = strobo.TrackBar1.Minimum
                strobo.UcoStrobo_KeyDown(strobo, New KeyEventArgs(Keys.L))
                Assert.Equal(strobo.TrackBar1.Minimum, strobo.TrackBar1.Value)
                ' The 60 is read back below through a separate NetUsbLight that loads the light's
                ' library itself and asks for the current of serial 00000002.
                strobo._SetLightValue(60)

                Dim device As New UVC.NetUsbLight
                device.loadDll(Application.StartupPath & "\stroboLightDLL\stroboLightDLL02.dll")
                device.loadFunctions()
                Dim current As New UVC.NetUsbLight.CURRENT_INFO_STRUCT
                device.getLedCurrentInfo("00000002", current)
                Assert.Equal(60UI, current.writeValue)
                strobo._StopStrobo()
            End Using

            Using settings As New EDA.frm_StroboConfig()
                settings.Show()
                Dim config = settings.Controls.OfType(Of UVC.UserStroboConfig)().Single()
                ' A fresh settings file gives "No Light". Saving writes the chosen mode to
                ' Strobo_AutostartLiveBild.
                Assert.Equal("No Light", config.Cmb_StartLive.Text)
                config.Cmb_StartLive.Text = "Continuous Light"
                config.btnStrobo_KonfigSave.PerformClick()
            End Using
            Assert.Equal("Continuous Light", Practice.Entry(p.SettingsFile, "Allgemein", "Strobo_AutostartLiveBild"))
        End Using
    End Sub

    <Fact>
    Public Sub Ant_camera_shows_in_the_status_bar_and_a_white_balance_request_reaches_it_once()
        Using p As New Practice()
            UseSettings(p)
            Using main As New EDA.frmMain()
                ' Invokes a private method of the window by name. Timer1_Tick gets a sender and
                ' EventArgs; the other method gets no arguments.
                Dim run = Sub(name As String) GetType(EDA.frmMain).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, If(name = "Timer1_Tick", {Nothing, EventArgs.Empty}, Nothing))
                run("_OpenAntDll")
                Assert.Equal("Cam-SN: 00000001", main.ToolStrip_Ant_Cam.Text)
                standIn_plug(0)
                ' The status text follows each plug call at once, with no timer tick in between.
                Assert.Equal("", main.ToolStrip_Ant_Cam.Text)
                standIn_plug(1)
                Assert.Equal("Cam-SN: 00000001", main.ToolStrip_Ant_Cam.Text)

                Dim before = standIn_whiteBalances()
                EDA.APIFunctions.WritePrivateProfileString("Allgemein", "btn_Whitebalance", "1", p.SettingsFile)
                ' The first tick consumes the flag, requests one white balance and writes 0 back.
                ' The second tick finds 0, so the count rises by exactly one.
                run("Timer1_Tick")
                run("Timer1_Tick")
                Assert.Equal(before + 1, standIn_whiteBalances())
                Assert.Equal("0", Practice.Entry(p.SettingsFile, "Allgemein", "btn_Whitebalance"))
            End Using
        End Using
    End Sub

End Class
