Imports System.Drawing.Imaging
Imports System.Reflection
Imports MedicalEDA

''' <summary>
''' Capture, scan and import: the windows that the picture area's buttons (UcoThumbnailViewer) open,
''' run in this process over the stand-in camera, camera button and scanner, into the tab folder of
''' patient 42. The program's settings are module state, so these tests run one at a time.
''' </summary>
<Collection("MedicalEDA")>
Public Class CaptureTests
    Implements IDisposable

    Private ReadOnly practice As New Practice
    ''' <summary>
    ''' The tab folder in platform form, used for listing files. The config holds the same folder in
    ''' backslash form.
    ''' </summary>
    Private ReadOnly tab As String = Path.Combine(practice.Daten, "1", "000042", "01")
    Private ReadOnly host As New Form
    Private ReadOnly viewer As New UcoThumbnailViewer
    ''' <summary>
    ''' Kept so Dispose can restore it after the debug-window test changes it.
    ''' </summary>
    Private ReadOnly oldConfig As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")

    Public Sub New()
        Directory.CreateDirectory(tab)
        ' A fresh struct, so no sources or paths from an earlier test carry over in module state.
        _BELLATIA_Main_Config = New BELLATIA_Main_Config_Struct
        With _BELLATIA_Main_Config
            ' Paths as the program makes them, with backslashes.
            .Datenpfad_aktuell = practice.Daten & "\1\000042\01\"
            .PatientData_PAT_NUMMER = 42
            .Behandler = 1
            ' The start's current source is picture source 1, here one without a trigger.
            .Videoquelle_Current = Source("", "JPG")
        End With
        practice.OpenInProgram()
        BELLATIA_Imagestoload_count = 0
        host.Controls.Add(viewer)
        host.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", oldConfig)
        ' Also cleared here, so a test that failed before clearing it passes no camera-button file
        ' on.
        Environment.SetEnvironmentVariable("DEVICE_BUTTON", Nothing)
        host.Dispose()
        ' Closes the program's database before the practice is disposed.
        DB_close()
        practice.Dispose()
    End Sub

    ''' <summary>
    ''' The trigger defaults to "Keine"; the two delay fields are the same for every source these
    ''' tests build.
    ''' </summary>
    Private Shared Function Source(name As String, type As String, Optional trigger As String = "Keine") As VideoDeviceStruct
        Return New VideoDeviceStruct With {.Videoquelle = name, .BildTyp = type, .VideoaufnahmeInterface = trigger,
            .VideoaufnahmeInterface_Verzoegerung = "60000", .VideoButtonVerzoegerung = 1}
    End Function

    ''' <summary>The tab as the main window shows it: its sources' buttons and its pictures.</summary>
    Private Sub ShowTab()
        ' _init builds the source buttons from the config, so sources must be set before ShowTab.
        ' The load that follows lists the tab's pictures.
        viewer._init()
        viewer._LoadImages(_BELLATIA_Main_Config.Datenpfad_aktuell, "", True, False, "Image")
    End Sub

    ''' <summary>
    ''' Clicks a button of the picture area; act gets the window it opens once it shows, and the
    ''' window is closed after it.
    ''' </summary>
    Private Sub Open(Of T As Form)(button As ToolStripButton, act As Action(Of T))
        Dim failure As Exception = Nothing
        ' The timer is disposed right after the click, so its ticks must run while the click is
        ' still inside the window's own message loop. Every 200 ms it looks for a visible window
        ' of type T.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim window = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
                If window Is Nothing Then Return
                ' Stopped first, so act runs only once even if it pumps messages itself.
                timer.Stop()
                ' An assertion thrown inside a Tick handler would escape into the message loop
                ' instead of reaching the test. It is therefore caught here and rethrown once the
                ' click has returned.
                Try
                    act(window)
                Catch ex As Exception
                    failure = ex
                End Try
                ' The window is closed even after a failure, so the click can return.
                window.Close()
            End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception("in the window", failure)
    End Sub

    Private Shared Sub Key(window As Form, k As Keys)
        ' OnKeyDown is protected; invoking it hands the key to the window's own key handling.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(window, {New KeyEventArgs(k)})
    End Sub

    Private Function Files(pattern As String) As String()
        Return Directory.GetFiles(tab, pattern)
    End Function

    Private Function Rows(name As String) As Long
        ' A row counts only if both the name and the relative path "1\000042\01\" & name match.
        Return CLng(practice.Sql("select count(*) from T_Texte where pat_nummer = 42 and Filenamen = ? and PfadFile = ?", name, "1\000042\01\" & name))
    End Function

    <Fact>
    Public Sub Picture_source_button_opens_the_capture_window_whose_keys_freeze_and_save_a_still_with_row_and_thumbnail()
        _BELLATIA_Main_Config.Videoquelle1 = Source("Stand-in video camera", "JPG")
        ' A source saved without a trigger.
        _BELLATIA_Main_Config.Videoquelle3 = Source("Stand-in video camera", "TIF", "")
        ShowTab()
        ' Source 1 is configured, so its button is available. Source 2, the video sequence and
        ' autoimport have nothing configured here, so their buttons are not.
        Assert.True(viewer.btn_Video1.Available)
        Assert.False(viewer.btn_Video2.Available)
        Assert.False(viewer.btn_VideoSeq1.Available)
        Assert.False(viewer.btn_Autoimport.Available)

        Open(Of frmVideo)(viewer.btn_Video3,
            Sub(w)
                ' M freezes a still and PictureBox1 shows; a second M saves it and returns to
                ' live. Four presses therefore give two stills, saved as TIF as source 3's BildTyp
                ' says.
                Key(w, Keys.M)
                Assert.True(w.PictureBox1.Visible)
                Key(w, Keys.M)
                Assert.False(w.PictureBox1.Visible)
                ' A second still in the same second is kept beside the first.
                Key(w, Keys.M)
                Key(w, Keys.M)
            End Sub)

        Dim saved = Files("*.tif")
        Assert.Equal(2, saved.Length)
        For Each s In saved
            Assert.Equal(1L, Rows(Path.GetFileName(s)))
            ' Each still gets its own row and its ".small" thumbnail.
            Assert.True(File.Exists(s & ".small"))
        Next
    End Sub

    <Fact>
    Public Sub Camera_button_freezes_then_saves_and_a_foot_switch_release_freezes()
        Dim button = Path.Combine(practice.Root, "button")
        ' The camera button is watched through the file named by DEVICE_BUTTON, and each write to
        ' that file counts as one press.
        Environment.SetEnvironmentVariable("DEVICE_BUTTON", button)
        ' Source 1 is triggered by "USB", the camera button; source 2 by "COM1", a serial port.
        _BELLATIA_Main_Config.Videoquelle1 = Source("USB 2860 Device", "JPG", "USB")
        _BELLATIA_Main_Config.Videoquelle2 = Source("Stand-in video camera", "JPG", "COM1")
        ShowTab()
        Open(Of frmVideo)(viewer.btn_Video1,
            Sub(w)
                File.WriteAllText(button, "")
                Practice.Pump(Function() w.PictureBox1.Visible, "no still after the camera button")
                File.WriteAllText(button, "")
                Practice.Pump(Function() Not w.PictureBox1.Visible, "no return to live after the second press")
            End Sub)
        Environment.SetEnvironmentVariable("DEVICE_BUTTON", Nothing)
        ' The first press freezes and the second saves, so the two writes leave exactly one JPEG.
        Assert.Single(Files("*.jpg"))

        ' The serial port's change handler leaves a released switch for the timer to act on.
        Open(Of frmVideo)(viewer.btn_Video2,
            Sub(w)
                GetType(frmVideo).GetField("tmp_ausloeser", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(w, 1)
                Practice.Pump(Function() w.PictureBox1.Visible, "no still after the foot switch")
            End Sub)
    End Sub

    <Fact>
    Public Sub Video_source_button_records_a_sequence_saved_on_close_also_through_post_compression()
        _BELLATIA_Main_Config.Videoquelle_Video1 = New VideoDeviceStructVideo With {.Videoquelle_Video = "Stand-in video camera"}
        ShowTab()
        ' Records once without and once with post compression, each in its own window, giving two
        ' videos.
        For Each post In {False, True}
            _BELLATIA_Main_Config.VideoPostCompression = post
            Open(Of frmVideo)(viewer.btn_VideoSeq1,
                Sub(w)
                    ' Enter starts recording, messages are pumped for one second, and Enter stops
                    ' it. The start button being enabled again shows that the recording has ended.
                    Key(w, Keys.Enter)
                    Dim until = Now.AddSeconds(1)
                    Practice.Pump(Function() Now > until, "")
                    Key(w, Keys.Enter)
                    Assert.True(w.btn_VidSeq_Start.Enabled)
                End Sub)
            Threading.Thread.Sleep(1000)
        Next
        ' The module's recording flag is off once both windows have closed.
        Assert.False(_BELLATIA_Main_Config._VideoSeq_aufnahme)
        Dim videos = Files("*.avi")
        Assert.Equal(2, videos.Length)
        For Each v In videos
            Assert.Equal(1L, Rows(Path.GetFileName(v)))
            ' More than 10000 bytes, so each file holds recorded frames and not only a header.
            Assert.True(New FileInfo(v).Length > 10000)
        Next
    End Sub

    <Fact>
    Public Sub Twain_button_scans_at_once_and_pages_go_into_one_tif_recorded_on_close()
        ShowTab()
        Open(Of frmTwain)(viewer.btn_Twain,
            Sub(w)
                ' The window scans once as it opens, shown as "1/1". One more scan gives "2/2",
                ' and closing writes both pages into one TIF.
                Practice.Pump(Function() w.lblPageCount.Text = "1/1", "no page scanned at the start")
                w._btn_Scan.PerformClick()
                Assert.Equal("2/2", w.lblPageCount.Text)
            End Sub)

        Dim scan = Assert.Single(Files("*.tif"))
        ' The image is disposed, so the file is not left open after its frames are counted.
        Using img = Image.FromFile(scan)
            Assert.Equal(2, img.GetFrameCount(FrameDimension.Page))
        End Using
        Assert.Equal(1L, Rows(Path.GetFileName(scan)))
        Assert.True(File.Exists(scan & ".small"))
    End Sub

    <Fact>
    Public Sub Autoimport_camera_button_moves_new_pictures_of_its_folder_into_the_tab()
        Dim cam2 = Path.Combine(practice.Root, "cam2")
        ' The camera folder holds a DCIM subfolder and one picture at its top level.
        Directory.CreateDirectory(Path.Combine(cam2, "DCIM"))
        Using bmp As New Bitmap(64, 48)
            bmp.Save(Path.Combine(cam2, "IMG_0001.JPG"), ImageFormat.Jpeg)
        End Using
        ' Only source 2's folder is configured, so only Cam_2 is expected to show.
        _BELLATIA_Main_Config.AutoImportPfad2 = cam2 & "/"
        ShowTab()
        Open(Of frmAutoimport)(viewer.btn_Autoimport,
            Sub(w)
                Assert.True(w.Cam_2.Visible)
                Assert.False(w.Cam_3.Visible)
                w.Cam_2.PerformClick()
                Practice.Pump(Function() Files("*.JPG").Length = 1, "nothing imported")
            End Sub)

        Dim imported = Path.GetFileName(Assert.Single(Files("*.JPG")))
        ' The imported picture is renamed to a date-time name such as 20240101-120000.JPG, keeping
        ' the upper-case extension.
        Assert.Matches("^\d{8}-\d{6}\.JPG$", imported)
        Assert.Equal(1L, Rows(imported))
        ' GetFileSystemEntries also lists folders, so the DCIM subfolder must be gone too.
        Assert.Empty(Directory.GetFileSystemEntries(cam2))
    End Sub

    <Fact>
    Public Sub Debug_video_window_previews_the_configured_camera()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(practice.Root, "config"))
        ' The camera is named in the practice's settings file. The first camera, index 0, must
        ' then be selected, with preview on.
        File.AppendAllText(practice.SettingsFile, "Videoquelle=Stand-in video camera" & vbCrLf)
        Using w As New frm_DEBUG_VideoWindows
            w.Show()
            Assert.Equal(0, w.CaptureCtrl1.VideoDevices.Selection)
            Assert.True(w.CaptureCtrl1.Preview)
        End Using
    End Sub

End Class
