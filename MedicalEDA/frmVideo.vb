' Shows a live camera image through a Leadtools capture control and, depending on the global
' _VideoSeq_aufnahme flag, either freezes and saves still images or records video sequences. Load
' reads the position and language, creates the control, selects the device and codecs, sets the
' layout, starts the preview and opens the trigger port, in that order. A 100 ms timer then polls
' USB buttons and serial lines and sends each trigger down the same paths as the keys and buttons.
' Stills go through _capture and _captSave, which save, register and shift seven preview boxes.
' Video goes through video_start, video_stop and the save button, which share VideoseqStatus.
Partial Public Class frmVideo
    ''' <summary>
    ''' The one capture control of the form. It is created with the form, docked and added by
    ''' CreateCaptureControle, and every device, codec, preview, still and recording call in this
    ''' class goes through it.
    ''' </summary>
    Private AxltmmCaptureCtrl2 As New Leadtools.Multimedia.CaptureCtrl

    Public Event Progress As Leadtools.Multimedia.ProgressEventHandler
    Private instance As Leadtools.Multimedia.CaptureCtrl
    Private handler As Leadtools.Multimedia.ProgressEventHandler

    ''' <summary>
    ''' Current size mode. True shrinks the live video and zooms the still to fit; False uses the
    ''' native size and centers the still. It is set from the configuration in _StartupDevice, read
    ''' by _StartupSetLayout and changed by VideoGroesse.
    ''' </summary>
    Private tmpVideogroessemaximieren As Boolean
    ''' <summary>
    ''' Set True by _captSave and back to False by _capture. A trigger saves a frozen frame only
    ''' while this is False, so a frame saved from another thread is not saved again before the view
    ''' returns to live.
    ''' </summary>
    Private Bildspeicherung As Boolean = False
    Private Bildspeicherung_pause As Integer = 0
    Private Bildspeicherung_pause_counter As Integer = 5

    Private bildaufnahmeok As Boolean = False

    ''' <summary>
    ''' Recording state: "" means no sequence (at start, after a save or after a failed start),
    ''' "Aufnahme" means recording and "Pause" means paused. Triggers start when it is "" or "Pause"
    ''' and stop otherwise.
    ''' </summary>
    Private VideoseqStatus As String = ""
    ''' <summary>
    ''' Set when a video save begins and never cleared here, so a later save request from the close
    ''' path or the button returns at once.
    ''' </summary>
    Private videosavestart As Boolean = False
    ''' <summary>
    ''' True from the first poll that sees the USB button pressed until the delayed action fires
    ''' after release.
    ''' </summary>
    Private tmp_Button_UP As Boolean = False
    ''' <summary>
    ''' Counts 100 ms ticks after the USB button is released. The action fires when it reaches
    ''' VideoButtonVerzoegerung, so a value of 3 acts about 300 ms after release.
    ''' </summary>
    Private videoaufnahmeverzoegerung_timer As Long
    ''' <summary>
    ''' Counts ticks while the button is held in "USB START-STOP" mode. A hold of at least 5 counted
    ''' ticks with a still shown saves that still on release.
    ''' </summary>
    Private tastendruckdauer_timer As Long

    ''' <summary>
    ''' Ticks left before the foot pedal may trigger again. A hit loads it from
    ''' SerialFoodpedalListenTimer and each timer tick counts it down.
    ''' </summary>
    Private sersigncounter As Integer = 0
    ''' <summary>
    ''' Which modem line ("CTS", "DSR" or "CD") was last seen high by SerialPort1_PinChanged, or ""
    ''' when none was.
    ''' </summary>
    Private sersignal As String = ""
    ''' <summary>
    ''' Handshake between the serial pin event and the timer: the event sets 1 on a release, and the
    ''' tick sets 2 and acts once, so one release gives one action.
    ''' </summary>
    Private tmp_ausloeser As Integer
    ''' <summary>
    ''' Logger named after the declaring type, found by reflection so the name follows the class.
    ''' </summary>
    Public _CommonLogger As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.ToString())

    ''' <summary>
    ''' Text overlay filter taken from the capture control by _SetVideoProcessors;
    ''' _SetVideoProcesserValue writes the strobe frequency into it.
    ''' </summary>
    Dim _VideoProcessor_TextOverlay As LMVTextOverlayLib.LMVTextOverlay
    Public ltmmConvert As Leadtools.Multimedia.ConvertCtrl
    Private _ucoStrobo As UcoStrobo
    ''' <summary>
    ''' Click sound played on every still save, loaded from the program folder.
    ''' </summary>
    Dim simpleSound As New System.Media.SoundPlayer(Application.StartupPath + "\tick.wav")

    Private Sub frmVideo_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub
    Private Sub frmVideo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If usblight exist videoseq abspeichern:
        On Error Resume Next
        ' In video mode a running sequence is kept on close: the live view is hidden, strobe and
        ' light are switched off, and the save handler runs. Turning the strobe off also clears
        ' _IsLightBtnOn, so after a strobe session the light check on the next line no longer
        ' fires.
        If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
            AxltmmCaptureCtrl2.Visible = False
            If _ucoStrobo._IsStroboBtnOn Then UsbLightStrobo()
            If _ucoStrobo._IsLightBtnOn Then UsbLightLight()
            btn_VidSeq_Save_Click(sender, e)

        End If


        ' The trigger port is released before the shared MainCom_Oeffnen flag is set to True.
        _CamPortclose()
        MainCom_Oeffnen = True

        ' The strobe control exists only when USBStroboLight was set at load, so it is checked for
        ' Nothing before it is stopped.
        If Not IsNothing(_ucoStrobo) Then _ucoStrobo._StopStrobo()

        ' Clears the flag that Load set for a camera with a serial number.
        _BELLATIA_Main_Config._AntCam_VideoWindow = False

    End Sub

    Private Sub frmVideo_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub
    ''' <summary>
    ''' Toggles recording from outside the form. An enabled Start button means idle or paused, so
    ''' clicking it starts; otherwise Stop pauses.
    ''' </summary>
    Public Sub _VideoStartStop()

        If btn_VidSeq_Start.Enabled Then
            btn_VidSeq_Start.PerformClick()
        Else
            btn_VidSeq_Stop.PerformClick()
        End If
    End Sub
    Private Sub frmVideo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        On Error Resume Next
        If _BELLATIA_Main_Config._VideoSeq_aufnahme Then


            ' In video mode Enter or M toggles recording the same way as _VideoStartStop. F2 and
            ' F3 have empty cases and do nothing.
            Select Case e.KeyCode
                Case Keys.F2
                Case Keys.F3
                Case Keys.Enter, Keys.M
                    If btn_VidSeq_Start.Enabled Then
                        btn_VidSeq_Start.PerformClick()
                    Else
                        btn_VidSeq_Stop.PerformClick()
                    End If
            End Select

        Else
            ' In still mode a visible btn_Bildaufnahme means a frame is frozen, so its click saves
            ' and returns to live; otherwise _capture freezes the live image. F2, F3 and the 1 key
            ' do nothing here.
            Select Case e.KeyCode
                Case Keys.F2
                Case Keys.F3, Keys.D1
                Case Keys.Enter, Keys.M
                    If btn_Bildaufnahme.Visible Then
                        btn_Bildaufnahme.PerformClick()
                    Else
                        _capture()
                    End If

            End Select


        End If

        ' Keys reach the strobe control only while the strobe is on.
        If _ucoStrobo._IsStroboBtnOn Then

            _ucoStrobo.UcoStrobo_KeyDown(sender, e)

        End If

    End Sub

    Private Sub frmVideo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub

    Private Sub frmVideo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' vTemp is preloaded with the current value so that, under On Error Resume Next, a failed
        ' read or conversion skips the assignment and the form keeps its position. The form is
        ' then maximized anyway.
        Dim vTemp As Integer = Me.Left
        vTemp = _ConfigIniItemlesen("Pos_Main_Left", False)
        Me.Left = vTemp
        vTemp = Me.Top
        vTemp = _ConfigIniItemlesen("Pos_Main_Top", False)
        Me.Top = vTemp

        Me.WindowState = FormWindowState.Maximized
        ' After the license is set, an expired kernel stops the load before any capture control is
        ' created, so the form stays empty.
        Support.SetLicense()


        If Support.KernelExpired Then
            Exit Sub
        End If

        Dim Param() As String = New String() {}
        Dim us As New UnlockSupport
        us.Unlock(Nothing, Param)


        ' The order matters: tooltips first, then the control is added, the device chosen, the
        ' layout set from the size flag that _StartupDevice read, the overlay added before the
        ' preview starts, and last the trigger port opened.
        Me.Sprache_setzen()

        CreateCaptureControle()


        _StartupDevice()

        _StartupSetLayout()

        If _BELLATIA_Main_Config.USBStroboLight Then _SetVideoProcessors()
        _StartupStartCapture()
        _CamPortopen()

        ' All tick counts in Tim_Signalcheck_Tick are in units of this 100 ms interval.
        Tim_Signalcheck.Interval = 100


        Tim_Signalcheck.Start()

        ' With a USB strobe light the strobe control sits at the top right, 10 px from the edge,
        ' and stays hidden until light or strobe is switched on. Both light buttons stay hidden
        ' until the device change event reports a serial number.
        If _BELLATIA_Main_Config.USBStroboLight = True Then
            btnUsbLightLight.Visible = False
            btnUsbLightStrobo.Visible = False

            _ucoStrobo = New UcoStrobo
            _ucoStrobo.Height = 30
            Me.Controls.Add(_ucoStrobo)
            _ucoStrobo.Top = 0
            _ucoStrobo.Left = Me.Width - _ucoStrobo.Width - 10
            _ucoStrobo.BringToFront()
            _ucoStrobo.BackColor = Color.WhiteSmoke
            _ucoStrobo._IsLightBtnOn = False
            _ucoStrobo._IsStroboBtnOn = False
            _ucoStrobo.Visible = False
            _ucoStrobo.Refresh()


            AddHandler _ucoStrobo._USBLIGHTDeviceChange, AddressOf _ucoStrobo_USBLIGHTDeviceChange
            AddHandler _ucoStrobo._USBLIGHTFrequenzChange, AddressOf _ucoStrobo_USBLIGHTFrequenzChange
            AddHandler _ucoStrobo._USBLIGHTUpdateInfo, AddressOf _ucoStrobo_USBLIGHTUpdateInfo

            ' Starting the strobe control leads to its device change event, which shows the light
            ' buttons and may autostart light or strobe.
            _ucoStrobo._StartStrobo()

        Else
            btnUsbLightLight.Visible = False
            btnUsbLightStrobo.Visible = False

        End If
        ' A camera serial number longer than 2 characters marks this window with the Tag "AntCam".
        ' White balance and video start or stop then send their calls to frmMain instead of
        ' handling them locally.
        If Not IsNothing(_BELLATIA_Main_Config._AntCamSerNr) Then
            If _BELLATIA_Main_Config._AntCamSerNr.Length > 2 Then
                btnWBAuto.Tag = "AntCam"
                _BELLATIA_Main_Config._AntCam_VideoWindow = True

            End If
        End If

        ' The capture control is brought back in front after the strobe control was added.
        AxltmmCaptureCtrl2.BringToFront()
    End Sub

    ''' <summary>
    ''' Panel1 is hidden in video mode and shown for stills. The capture control fills the form, and
    ''' its Progress event feeds the running frame counts in the status bar.
    ''' </summary>
    Private Sub CreateCaptureControle()

        On Error Resume Next
        If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True
        End If

        AxltmmCaptureCtrl2.Dock = System.Windows.Forms.DockStyle.Fill
        AxltmmCaptureCtrl2.BackColor = Color.DarkGray
        Me.Controls.Add(AxltmmCaptureCtrl2)
        AxltmmCaptureCtrl2.BringToFront()

        AddHandler AxltmmCaptureCtrl2.Progress, AddressOf AxltmmCaptureCtrl2_Progress
        AddHandler instance.Progress, handler


    End Sub
    ''' <summary>
    ''' Selects the device and loads its saved settings, sets the target file and format, and in
    ''' video mode picks the video compressor, the audio device and the audio codec by name.
    ''' </summary>
    Private Sub _StartupDevice()
        On Error Resume Next
        videodevsetzen(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle)

        SetDefaultFormat()

        If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer


            AxltmmCaptureCtrl2.AudioBufferSize = 0.01


            ' Matches a compressor by friendly name, ignoring case. With VideoPostCompression set,
            ' no configured compressor is selected here, and the save path hands compression to
            ' frm_VideoConvert. An empty configured name selects the fallback name in the code
            ' whatever that setting is.
            For i = 0 To AxltmmCaptureCtrl2.VideoCompressors.Count - 1

                If Len(Trim(_BELLATIA_Main_Config.Videoquelle_Video_Current.Videocompression)) > 0 Then
                    If UCase(AxltmmCaptureCtrl2.VideoCompressors.Item(i).FriendlyName) = UCase(_BELLATIA_Main_Config.Videoquelle_Video_Current.Videocompression) Then
                        If _BELLATIA_Main_Config.VideoPostCompression = False Then AxltmmCaptureCtrl2.VideoCompressors.Item(i).Selected = True

                    End If
                Else
                    If UCase(AxltmmCaptureCtrl2.VideoCompressors.Item(i).FriendlyName) = "MICROSOFT VIDEO 1" Then AxltmmCaptureCtrl2.VideoCompressors.Item(i).Selected = True
                End If

            Next i

            ' Audio device and codec are chosen only when audio recording is on. A blank
            ' configured name selects nothing, and the codec obeys VideoPostCompression like the
            ' video compressor.
            If _BELLATIA_Main_Config.Videoquelle_Video_Current.Audioaufnahme = True Then
                For j = 0 To AxltmmCaptureCtrl2.AudioDevices.Count - 1
                    If Len(Trim(_BELLATIA_Main_Config.Videoquelle_Video_Current.Audiodevice)) > 0 Then
                        If UCase(AxltmmCaptureCtrl2.AudioDevices.Item(j).FriendlyName) = UCase(_BELLATIA_Main_Config.Videoquelle_Video_Current.Audiodevice) Then AxltmmCaptureCtrl2.AudioDevices.Item(j).Selected = True
                    End If
                Next j

                For k = 0 To AxltmmCaptureCtrl2.AudioCompressors.Count - 1
                    If Len(Trim(_BELLATIA_Main_Config.Videoquelle_Video_Current.Audiocodec)) > 0 Then
                        If UCase(AxltmmCaptureCtrl2.AudioCompressors.Item(k).FriendlyName) = UCase(_BELLATIA_Main_Config.Videoquelle_Video_Current.Audiocodec) Then
                            If _BELLATIA_Main_Config.VideoPostCompression = False Then AxltmmCaptureCtrl2.AudioCompressors.Item(k).Selected = True
                        End If

                    End If
                Next k

            End If
            tmpVideogroessemaximieren = _BELLATIA_Main_Config.Videoquelle_Current.Videogroessemaximieren


            ' The anti-moire toggle stays hidden until btnStartAntimorray is clicked; white
            ' balance and that start button follow the configuration.
            btnAntiMoirree.Visible = False

            btnWBAuto.Visible = _BELLATIA_Main_Config.VideoWhiteB
            btnStartAntimorray.Visible = _BELLATIA_Main_Config.VideoAntiMoirree


            ' Only for a compressor name equal to this exact string is the encoder sub-object
            ' fetched and switched to standard H.264 output.
            If _BELLATIA_Main_Config.Videoquelle_Video_Current.Videocompression = "LEAD H264 Encoder (4.0)" Then
                Dim theobject1 As LMH264EncoderLib.LMH264Encoder = CType(AxltmmCaptureCtrl2.GetSubObject(Leadtools.Multimedia.CaptureObject.H264VideoCompressor), LMH264EncoderLib.LMH264Encoder)
                ' Set some property
                theobject1.OutputFormat = LMH264EncoderLib.eH264OUTPUTFORMAT.H264FORMAT_STANDARD_H264

            End If
        Else
            tmpVideogroessemaximieren = _BELLATIA_Main_Config.Videoquelle_Current.Videogroessemaximieren

            btnAntiMoirree.Visible = False
            btnWBAuto.Visible = _BELLATIA_Main_Config.VideoWhiteB
            btnStartAntimorray.Visible = _BELLATIA_Main_Config.VideoAntiMoirree

        End If

    End Sub

    ''' <summary>
    ''' Removes any capture.avi left in the program folder, and ignores a failure to delete it, then
    ''' points the control at that file. The extension and format are then chosen from the capture
    ''' stream type.
    ''' </summary>
    Private Sub SetDefaultFormat()
        Dim fi As IO.FileInfo
        Dim sName As String = Nothing
        Dim sTargetType As String = Nothing
        Dim nIndex As Integer = 0

        Try


            fi = New IO.FileInfo(Application.StartupPath & "\capture.avi")
            If fi.Exists Then
                fi.Delete()

            End If

        Catch

        End Try
        fi = Nothing


        AxltmmCaptureCtrl2.TargetFile = Application.StartupPath & "\capture.avi"

        ' Check if we are capturing to system MPEG type, if yes, change file extension
        sName = AxltmmCaptureCtrl2.VideoCaptureStreamType
        ' For the stream type in this comparison, the extension is swapped after the last dot:
        ' "…\capture.avi" gives LastIndexOf(".") + 1 just past the dot, Remove keeps "…\capture."
        ' and "mpg" is appended.
        If sName.Equals("{E436EB83-524F-11CE-9F53-0020AF0BA770}", StringComparison.InvariantCultureIgnoreCase) Then
            sTargetType = AxltmmCaptureCtrl2.TargetFile
            nIndex = sTargetType.LastIndexOf(".") + 1
            AxltmmCaptureCtrl2.TargetFile = sTargetType.Remove(nIndex) & "mpg"
            AxltmmCaptureCtrl2.TargetFormat = Leadtools.Multimedia.TargetFormatType.SystemMPEG
            ' Disable compressors
            AxltmmCaptureCtrl2.AudioCompressors.Selection = -1
            AxltmmCaptureCtrl2.VideoCompressors.Selection = -1
            AxltmmCaptureCtrl2.SelectedVideoProcessors.Clear()
            AxltmmCaptureCtrl2.SelectedAudioProcessors.Clear()
            AxltmmCaptureCtrl2.AudioDevices.Selection = -1

        Else
            sTargetType = AxltmmCaptureCtrl2.TargetFile
            nIndex = sTargetType.LastIndexOf(".") + 1
            AxltmmCaptureCtrl2.TargetFile = sTargetType.Remove(nIndex) & "avi"
            AxltmmCaptureCtrl2.TargetFormat = Leadtools.Multimedia.TargetFormatType.AVI
        End If

    End Sub

    ''' <summary>
    ''' Sets colors and the size mode, hides the still view, and shows the buttons for the current
    ''' mode.
    ''' </summary>
    Private Sub _StartupSetLayout()
        Me.BackColor = Color.DarkGray

        PictureBox1.BackColor = Color.Black

        If tmpVideogroessemaximieren Then
            AxltmmCaptureCtrl2.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.Shrink
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

            btn_Videogross.Visible = False
            btn_Videoklein.Visible = True
        Else
            AxltmmCaptureCtrl2.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.AutoSize
            PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage

            btn_Videogross.Visible = True
            btn_Videoklein.Visible = False

        End If

        ' PictureBox1.Visible is the still or live flag: it is True only while a frozen frame is
        ' shown, and _capture and all trigger handlers read it.
        PictureBox1.Visible = False
        PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill


        ' Video mode shows the status bar and hides the still buttons. Stop stays disabled until a
        ' recording starts. Still mode shows only the capture start button.
        If _BELLATIA_Main_Config._VideoSeq_aufnahme Then

            _sbmain.Visible = True
            _sbmain_2.Visible = False
            _sbmain.BackColor = Me.BackColor

            btn_capstart.Visible = False
            btn_capstop.Visible = False
            btn_VidSeq_Stop.Enabled = False
            btn_Bildaufnahme.Visible = False
            btn_VidSeq_Save.Visible = False

        Else
            _sbmain.Visible = False
            _sbmain_2.Visible = False
            btn_VidSeq_Start.Visible = False
            btn_VidSeq_Stop.Visible = False
            btn_VidSeq_Save.Visible = False
            btn_capstop.Visible = False
            btn_capstart.Visible = True
            btn_Bildaufnahme.Visible = False
        End If
        Tim_Bildaufnahme.Interval = 5000
        ' The configured delay replaces the 5000 above and sets how long a frozen frame stays
        ' before the timer returns to live. Timer.Interval rejects values below 1, so the setting
        ' must be positive.
        Tim_Bildaufnahme.Interval = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface_Verzoegerung


    End Sub

    ''' <summary>
    ''' Each Sprache_lesen call overwrites the shared _BELLATIA_Sprache, so every read must be
    ''' followed at once by the copy for its control. A space is appended to each tooltip.
    ''' </summary>
    Public Sub Sprache_setzen()
        Sprache_lesen("VideoView_btn_close")
        btn_close.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_capstart")
        btn_capstart.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_capstop")
        btn_capstop.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_Bildaufnahme")
        btn_Bildaufnahme.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_VidSeq_Start")
        btn_VidSeq_Start.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_VidSeq_Stop")
        btn_VidSeq_Stop.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_VidSeq_Save")
        btn_VidSeq_Save.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_Videogross")
        btn_Videogross.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_Videoklein")
        btn_Videoklein.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btnAntiMoirree")
        btnAntiMoirree.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btnWhiteB")
        btnWBAuto.ToolTipText = _BELLATIA_Sprache.Tooltip & " "

        Sprache_lesen("Strobo_btnUsbLightLight")
        btnUsbLightLight.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("Strobo_btnUsbLightStrobo")
        btnUsbLightStrobo.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("Strobo_UpdateInfo")
        lblUsbLightUpdateInfo.Text = _BELLATIA_Sprache.Text
        lblUsbLightUpdateInfo.ToolTipText = _BELLATIA_Sprache.Tooltip & " "

        Sprache_lesen("VideoView_btnStartAntiMoirree")
        btnStartAntimorray.Text = _BELLATIA_Sprache.Text
        btnStartAntimorray.ToolTipText = _BELLATIA_Sprache.Tooltip & " "

    End Sub
    ''' <summary>
    ''' Runs the anti-moire toggle as if its button had been clicked.
    ''' </summary>
    Public Sub _startupAntiMorree()
        btnAntiMoirree.PerformClick()

    End Sub

    ''' <summary>
    ''' Selects the video device whose friendly name matches exactly, case-sensitively. Video mode
    ''' uses the video source name; still mode uses the argument or the configured source when the
    ''' argument is empty.
    ''' </summary>
    Private Sub videodevsetzen(Optional ByVal VideodevName As String = "")
        On Error Resume Next
        Dim DevicesFound As Integer
        Dim i As Integer
        Dim szDeviceName As String
        Dim DeviceAvailable As Boolean = False

        Dim File As String
        Dim fil As System.IO.FileInfo
        Dim tmp As String = ""

        DevicesFound = AxltmmCaptureCtrl2.VideoDevices.Count


        If DevicesFound > 0 Then

            For i = 0 To DevicesFound - 1
                szDeviceName = AxltmmCaptureCtrl2.VideoDevices.Item(i).FriendlyName

                If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
                    If szDeviceName = _BELLATIA_Main_Config.Videoquelle_Video_Current.Videoquelle_Video Then
                        AxltmmCaptureCtrl2.VideoDevices.Selection = i
                        DeviceAvailable = True
                        ' Settings are kept per device, machine and mode: device "Cam A" on
                        ' machine "PC1" in video mode reads "<Datenbankpfad>Cam A.PC1.video.set",
                        ' and in still mode "Cam A.PC1.set". A missing file leaves the device
                        ' defaults.
                        File = _BELLATIA_Main_Config.Datenbankpfad & _BELLATIA_Main_Config.Videoquelle_Video_Current.Videoquelle_Video & "." & System.Environment.MachineName & ".video.set"

                        fil = New System.IO.FileInfo(File)
                        If fil.Exists Then
                            AxltmmCaptureCtrl2.LoadSettingsFromFile(File, Leadtools.Multimedia.CaptureSettings.All)
                        End If

                    End If

                Else
                    If VideodevName = "" Then
                        tmp = _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle
                    Else
                        tmp = VideodevName
                    End If
                    If szDeviceName = tmp Then
                        AxltmmCaptureCtrl2.VideoDevices.Selection = i
                        DeviceAvailable = True

                        File = _BELLATIA_Main_Config.Datenbankpfad & tmp & "." & System.Environment.MachineName & ".set"

                        fil = New System.IO.FileInfo(File)
                        If fil.Exists Then
                            AxltmmCaptureCtrl2.LoadSettingsFromFile(File, Leadtools.Multimedia.CaptureSettings.All)
                        End If

                    End If

                End If

            Next

        End If


        ' Build the video size menu
        BuildVideoSizeMenu()

        ' Without a name match, or with no selection, the first device is used.
        If Not DeviceAvailable Then AxltmmCaptureCtrl2.VideoDevices.Selection = 0
        If (AxltmmCaptureCtrl2.VideoDevices.Selection = -1) Then AxltmmCaptureCtrl2.VideoDevices.Selection = 0
    End Sub
    ''' <summary>
    ''' Fills ToolStripComboBox1 with the capture sizes as "WxH", for example "640x480". The combo
    ''' is disabled when the device reports no sizes.
    ''' </summary>
    Public Sub BuildVideoSizeMenu()

        Dim MySize As Leadtools.Multimedia.CaptureSize
        Dim LeftValue As Long
        Dim TopValue As Long
        Dim Sizestr As String = Nothing

        Dim SizeCount As Integer = 0

        ToolStripComboBox1.Items.Clear()

        SizeCount = AxltmmCaptureCtrl2.VideoCaptureSizes.Count
        ToolStripComboBox1.Enabled = (SizeCount > 0)

        If SizeCount > 0 Then

            For Each MySize In AxltmmCaptureCtrl2.VideoCaptureSizes

                Sizestr = MySize.Width.ToString & "x" & MySize.Height.ToString
                ToolStripComboBox1.Items.Add(Sizestr)


            Next MySize
        End If

        If AxltmmCaptureCtrl2.VideoCaptureSizes.Selection >= 0 Then
            MySize = AxltmmCaptureCtrl2.VideoCaptureSizes.Item(AxltmmCaptureCtrl2.VideoCaptureSizes.Selection)
        End If
        LeftValue = AxltmmCaptureCtrl2.Left
        TopValue = AxltmmCaptureCtrl2.Top


    End Sub

    ''' <summary>
    ''' Turns on the live preview, which shows the image without writing the target file; an
    ''' exception is shown in a message box.
    ''' </summary>
    Private Sub _StartupStartCapture()


        Try

            AxltmmCaptureCtrl2.Preview = True

            If _BELLATIA_Main_Config.Videoquelle_Current.state = 1 And (_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET CH04" Or _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET HDC1330 camera") Then

            Else

                If _BELLATIA_Main_Config._VideoSeq_aufnahme Then

                End If

            End If

        Catch ex As System.Exception

            MsgBox(ex.Message)
        End Try


    End Sub
    Private Sub _StopStartCapture()

        Try
            ' Stops any capture on the control and shows an exception in a message box.
            AxltmmCaptureCtrl2.StopCapture()

        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Close()
    End Sub

    Private Sub btn_capstart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_capstart.Click
        _capture()

    End Sub
    ''' <summary>
    ''' Toggles between live and frozen. When live, it grabs one still, shows it in PictureBox1 in
    ''' place of the video and, unless Timer_Bildaufnahme is False, starts the timer that returns to
    ''' live. When frozen, it reverses all of this. The "USB START-STOP" trigger passes False so the
    ''' timer is left alone.
    ''' </summary>
    Private Sub _capture(Optional ByVal Timer_Bildaufnahme As Boolean = True)

        On Error GoTo fehler_button4_click
        ' Cleared on each toggle so the next frozen frame can be saved.
        Bildspeicherung = False
        If Not PictureBox1.Visible Then
            Bildspeicherung_pause = 0
            ' The control runs in still mode only long enough to fetch one image, with 1000 as the
            ' wait passed to GetStillImage, and is stopped again so the preview continues.
            AxltmmCaptureCtrl2.StartCapture(Leadtools.Multimedia.CaptureMode.TakeStillImage)
            PictureBox1.Image = AxltmmCaptureCtrl2.GetStillImage(1000)
            AxltmmCaptureCtrl2.StopCapture()
            PictureBox1.Visible = True
            AxltmmCaptureCtrl2.Visible = False
            btn_capstop.Visible = True
            btn_capstart.Visible = False
            btn_Bildaufnahme.Visible = True
            If Timer_Bildaufnahme Then Tim_Bildaufnahme.Start()


        Else
            PictureBox1.Visible = False

            AxltmmCaptureCtrl2.Visible = True
            btn_capstop.Visible = False
            btn_capstart.Visible = True
            btn_Bildaufnahme.Visible = False
            If Timer_Bildaufnahme Then Tim_Bildaufnahme.Stop()


        End If


        Exit Sub
fehler_button4_click:
        MsgBox(Err.Description)

    End Sub
    Private Sub btn_capstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_capstop.Click
        _capture()

    End Sub

    ''' <summary>
    ''' Saves the frozen frame, then goes back to live; the toggle also stops the return timer.
    ''' </summary>
    Private Sub btn_Bildaufnahme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Bildaufnahme.Click


        _captSave()
        _capture()


    End Sub
    ''' <summary>
    ''' Writes the frozen image under a free time-stamped name in the current data folder, queues it
    ''' for loading, registers it in the database under the patient number, and pushes it into the
    ''' preview strip.
    ''' </summary>
    Public Sub _captSave()
        On Error Resume Next
        Dim tmpZielbildpath As String = ""
        Dim Zielbildpath As String
        Dim db_Bild_Eintragname As String = ""
        simpleSound.Play()
        Bildspeicherung = True
        ' The name is a four-digit year, two-digit month and day, "-", then two-digit hour, minute
        ' and second, so names sort by time.
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Year.ToString, 4)
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Month.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Day.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & "-"
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Hour.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Minute.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Second.ToString, 2)
        ' A type other than JPG or TIF, or an empty one, gives a .jpg file; the save format below
        ' follows the same choice.
        Select Case UCase(_BELLATIA_Main_Config.Videoquelle_Current.BildTyp)
            Case "JPG"
                tmpZielbildpath = tmpZielbildpath & ".jpg"
            Case "TIF"
                tmpZielbildpath = tmpZielbildpath & ".tif"
            Case Else
                tmpZielbildpath = tmpZielbildpath & ".jpg"
        End Select
        ' A second still in the same second does not overwrite the first.
        Zielbildpath = _FreierDateiname(_BELLATIA_Main_Config.Datenpfad_aktuell, tmpZielbildpath)
        tmpZielbildpath = _BELLATIA_Main_Config.Datenpfad_aktuell & Zielbildpath.ToString
        ' Saved through a file stream: GDI+ takes a path with backslashes as one file name under
        ' Mono, while the stream's path goes through the file system's mapping.
        Dim _Bilddatei As IO.Stream = IO.File.Create(tmpZielbildpath)
        Select Case UCase(_BELLATIA_Main_Config.Videoquelle_Current.BildTyp)
            Case "JPG"
                PictureBox1.Image.Save(_Bilddatei, System.Drawing.Imaging.ImageFormat.Jpeg)
            Case "TIF"
                PictureBox1.Image.Save(_Bilddatei, System.Drawing.Imaging.ImageFormat.Tiff)
            Case Else
                PictureBox1.Image.Save(_Bilddatei, System.Drawing.Imaging.ImageFormat.Jpeg)
        End Select
        _Bilddatei.Close()

        ' The Tag holds the full path and moves with the Image object through the preview boxes,
        ' so a click on a preview box can delete the right file.
        PictureBox1.Image.Tag = ""
        PictureBox1.Image.Tag = tmpZielbildpath

        ' Entries are queued while the count is at most 100, so indexes 0 to 100 are filled and
        ' saves beyond that are not queued.
        If BELLATIA_Imagestoload_count <= 100 Then
            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpath = _BELLATIA_Main_Config.Datenpfad_aktuell
            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern = Zielbildpath.ToString
            BELLATIA_Imagestoload_count = BELLATIA_Imagestoload_count + 1
        End If

        db_Bild_Eintragname = ""

        ' The database name is the path with the pictures root cut off: with Datenpfad_bilder
        ' "D:\Pics\" (8 chars) and path "D:\Pics\P1\x.jpg" (16 chars), Mid from 9 for 8 chars
        ' gives "P1\x.jpg". The path must start with that root.
        db_Bild_Eintragname = Mid(tmpZielbildpath, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(tmpZielbildpath) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))

        _Bild_in_db_eintragen("", "", _BELLATIA_Main_Config.PatientData_PAT_NUMMER, Zielbildpath, db_Bild_Eintragname, "")
        bildaufnahmeok = False


        ' The strip shifts from the end: box 7 drops its image, each box takes the one before it,
        ' and box 1 gets the image just saved, the same object that PictureBox1 shows.
        Preview_Box_7.Image = Nothing
        Preview_Box_7.Image = Preview_Box_6.Image

        Preview_Box_6.Image = Nothing
        Preview_Box_6.Image = Preview_Box_5.Image

        Preview_Box_5.Image = Nothing
        Preview_Box_5.Image = Preview_Box_4.Image

        Preview_Box_4.Image = Nothing
        Preview_Box_4.Image = Preview_Box_3.Image

        Preview_Box_3.Image = Nothing
        Preview_Box_3.Image = Preview_Box_2.Image

        Preview_Box_2.Image = Nothing
        Preview_Box_2.Image = Preview_Box_1.Image

        Preview_Box_1.Image = Nothing
        Preview_Box_1.Image = PictureBox1.Image

    End Sub

    ''' <summary>
    ''' Runs only while a frame is frozen, because going live stops the timer. The toggle then
    ''' returns to live without saving.
    ''' </summary>
    Private Sub Tim_Bildaufnahme_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_Bildaufnahme.Tick

        _capture()


    End Sub

    Private Sub btn_Videogross_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Videogross.Click
        VideoGroesse(True)
    End Sub
    Private Sub btn_Videoklein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Videoklein.Click
        VideoGroesse(False)
    End Sub

    ''' <summary>
    ''' True shrinks the video and zooms the still to fit; False shows both at native size,
    ''' centered. The two buttons swap so only the opposite choice is offered.
    ''' </summary>
    Private Sub VideoGroesse(ByVal Art As Boolean)
        tmpVideogroessemaximieren = Art
        If tmpVideogroessemaximieren Then

            AxltmmCaptureCtrl2.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.Shrink
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            btn_Videogross.Visible = False
            btn_Videoklein.Visible = True
        Else
            AxltmmCaptureCtrl2.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.AutoSize
            PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
            btn_Videogross.Visible = True
            btn_Videoklein.Visible = False

        End If

    End Sub

    Private Sub btn_VidSeq_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VidSeq_Stop.Click
        video_stop()
    End Sub
    ''' <summary>
    ''' Pauses rather than stops, so the next start resumes into the same target file with
    ''' RunCapture. The buttons flip, and a camera with a serial number gets state 0 through
    ''' frmMain.
    ''' </summary>
    Public Sub video_stop()
        VideoseqStatus = "Pause"
        AxltmmCaptureCtrl2.PauseCapture()
        video_WriteCaptureStatus(True)
        btn_VidSeq_Start.Enabled = True
        btn_VidSeq_Stop.Enabled = False
        If btnWBAuto.Tag = "AntCam" Then
            frmMain.Ant_Cam_videoStateChange_Click(_BELLATIA_Main_Config._AntCamSerNr, 0)

        Else
        End If
    End Sub
    ''' <summary>
    ''' Runs only in video mode while the status is "Aufnahme". During capture it shows frames,
    ''' seconds and dropped frames; when complete it adds rates: 250 frames in 10 s gives 25 fps,
    ''' and an average frame of 40000 bytes gives 40000 × 25 / 1000000 = 1 MB/sec.
    ''' </summary>
    Public Sub video_WriteCaptureStatus(ByVal bCompleted As Boolean)
        Dim nDroppedFrames As Integer
        Dim nDeliveredFrames As Integer
        Dim nAvgFrameSize As Integer
        Dim dTime As Double
        Dim dFps As Double
        Dim dAvg As Double

        ' This function shows the captured frames in the form
        If Not _BELLATIA_Main_Config._VideoSeq_aufnahme Then Exit Sub
        If VideoseqStatus <> "Aufnahme" Then Exit Sub

        ' Get the video capture object from the control
        nDroppedFrames = AxltmmCaptureCtrl2.DroppedFrames
        nDeliveredFrames = AxltmmCaptureCtrl2.DeliveredFrames
        dTime = AxltmmCaptureCtrl2.CaptureTime
        nAvgFrameSize = AxltmmCaptureCtrl2.AverageFrameSize

        If Not bCompleted Then
            ' Show frames and time
            Dim s As String = "Captured " & CStr(nDeliveredFrames) & " frames in " & CStr(dTime) & " sec"
            Dim d As String = "(" & CStr(nDroppedFrames) & " dropped)"
            _sbmain_1.Text = s
            _sbmain_2.Text = d

        Else
            ' Show frames per second
            dFps = nDeliveredFrames / dTime
            dAvg = nAvgFrameSize * dFps / 1000000

            Dim s As String = "Captured " & CStr(nDeliveredFrames) & " frames in " & CStr(dTime) & " sec " & CStr(dFps) & " fps " & CStr(dAvg) & " MB/sec"

            Dim d As String = "(" & CStr(nDroppedFrames) & " dropped)"

            _sbmain_1.Text = s
            _sbmain_2.Text = d
        End If

    End Sub

    Private Sub btn_VidSeq_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VidSeq_Start.Click
        video_start()


    End Sub
    ''' <summary>
    ''' From "Pause" it only resumes. Otherwise a new capture starts with mode 1 when audio
    ''' recording is on and an audio device is named, or mode 2 without audio. The buttons are then
    ''' set from the resulting status, so a start that DoCapture reset to "" leaves Start enabled.
    ''' </summary>
    Public Sub video_start()
        If VideoseqStatus = "Pause" Then
            VideoseqStatus = "Aufnahme"
            AxltmmCaptureCtrl2.RunCapture()
        Else
            VideoseqStatus = "Aufnahme"


            If _BELLATIA_Main_Config.Videoquelle_Video_Current.Audioaufnahme = True And Len(Trim(_BELLATIA_Main_Config.Videoquelle_Video_Current.Audiodevice)) > 0 Then
                Try
                    DoCapture(1)
                Catch
                    MsgBox(Err.Number & "/" & Err.Description, MsgBoxStyle.Critical)
                End Try
            Else
                DoCapture(2)

            End If

        End If
        btn_VidSeq_Start.Enabled = VideoseqStatus <> "Aufnahme"
        btn_VidSeq_Stop.Enabled = VideoseqStatus = "Aufnahme"
        If btnWBAuto.Tag = "AntCam" Then
            frmMain.Ant_Cam_videoStateChange_Click(_BELLATIA_Main_Config._AntCamSerNr, 1)

        Else
        End If

    End Sub
    ''' <summary>
    ''' Errors from ReadyCapture or StartCapture are cleared here and reset VideoseqStatus, so
    ''' video_start keeps Start enabled and Stop disabled when the start failed.
    ''' </summary>
    Public Sub DoCapture(ByVal nMode As Integer)

        On Error GoTo ErrHandler

        ' Ready capture
        AxltmmCaptureCtrl2.ReadyCapture(nMode)

        ' Start capture
        AxltmmCaptureCtrl2.StartCapture(nMode)
        Err.Clear()
        Exit Sub

ErrHandler:
        ' Clear the previous errors, if any.
        Err.Clear()
        VideoseqStatus = ""

    End Sub
    ''' <summary>
    ''' Stops the capture and, if any frames were delivered, stores the temporary capture file in
    ''' the data folder under a date-time name, queues it and registers it in the database. The
    ''' guard at the top and the disabled close controls keep a second save or a close from running
    ''' meanwhile.
    ''' </summary>
    Private Sub btn_VidSeq_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VidSeq_Save.Click
        On Error Resume Next

        Dim savedMouse As Cursor
        Dim OldC As String
        Dim tmpZielbildpath As String = ""
        Dim Zielbildpath As String
        Dim db_Bild_Eintragname As String = ""

        If videosavestart Then
            Exit Sub
        End If

        videosavestart = True
        ControlBox = False
        btn_close.Enabled = False


        savedMouse = Cursor.Current

        ' The status is cleared before stopping so progress events no longer write to the status
        ' bar and the next trigger starts a new sequence.
        VideoseqStatus = ""
        AxltmmCaptureCtrl2.StopCapture()

        ' With no delivered frames nothing is written, queued or registered.
        If AxltmmCaptureCtrl2.DeliveredFrames = 0 Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        ' Save file
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Year.ToString, 4)
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Month.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Day.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & "-"
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Hour.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Minute.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & fill0(Now.Second.ToString, 2)
        tmpZielbildpath = tmpZielbildpath & ".avi"
        Zielbildpath = tmpZielbildpath
        tmpZielbildpath = _BELLATIA_Main_Config.Datenpfad_aktuell & tmpZielbildpath.ToString

        ' For the same stream type that SetDefaultFormat checks, both the full path and the bare
        ' name get "mpg" in place of "avi", so the database entry matches the file.
        If AxltmmCaptureCtrl2.VideoCaptureStreamType.Equals("{E436EB83-524F-11CE-9F53-0020AF0BA770}", StringComparison.InvariantCultureIgnoreCase) Then
            ' Get the type of the file from the filename
            Dim nIndex As Integer = tmpZielbildpath.LastIndexOf(".") + 1
            tmpZielbildpath = tmpZielbildpath.Remove(nIndex) + "mpg"
            Zielbildpath = Zielbildpath.Remove(Zielbildpath.LastIndexOf(".") + 1) + "mpg"


        Else

        End If


        ' Without post compression the temporary capture file is copied as recorded. With it,
        ' frm_VideoConvert converts from the control's target file to the final path, and the call
        ' waits until that dialog closes.
        If (Not _BELLATIA_Main_Config.VideoPostCompression) Then

            AxltmmCaptureCtrl2.CopyTarget(tmpZielbildpath, False)

        Else

            Dim fvc As New frm_VideoConvert()

            fvc.TxtSource.Text = AxltmmCaptureCtrl2.TargetFile
            fvc.TxtTarget.Text = tmpZielbildpath
            fvc.ShowDialog()
            fvc = Nothing


        End If

        If BELLATIA_Imagestoload_count <= 100 Then
            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpath = _BELLATIA_Main_Config.Datenpfad_aktuell
            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern = Zielbildpath.ToString
            BELLATIA_Imagestoload_count = BELLATIA_Imagestoload_count + 1
        End If


        db_Bild_Eintragname = ""

        ' Same root cutting as in _captSave: the database name is the path after Datenpfad_bilder.
        db_Bild_Eintragname = Mid(tmpZielbildpath, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(tmpZielbildpath) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))

        _Bild_in_db_eintragen("", "", _BELLATIA_Main_Config.PatientData_PAT_NUMMER, Zielbildpath, db_Bild_Eintragname, "")
        bildaufnahmeok = False


        Cursor.Current = savedMouse


    End Sub

    ''' <summary>
    ''' Wired in CreateCaptureControle; each progress event refreshes the running frame count.
    ''' </summary>
    Private Sub AxltmmCaptureCtrl2_Progress(ByVal sender As Object, ByVal e As Leadtools.Multimedia.ProgressEventArgs)

        video_WriteCaptureStatus(False)

    End Sub


    ''' <summary>
    ''' Toggles anti-moire on the camera through one of two device interfaces chosen by the source
    ''' name. The first use stores the camera's current value, with -1 meaning not yet read;
    ''' switching on writes 1, and switching off writes the stored value back. The button color
    ''' shows the on state.
    ''' </summary>
    Private Sub btnAntiMoirree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAntiMoirree.Click
        On Error Resume Next

        Dim sstr As String = CStr(0)

        Dim step1 As String

        If _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "USB 2860 Device" Then
            sstr = _NET_USB_API_APT_Get()

            If _BELLATIA_Main_Config.VideoAntiMoirreeWert = -1 Then _BELLATIA_Main_Config.VideoAntiMoirreeWert = CInt(sstr)
            If Not _BELLATIA_Main_Config.VideoAntiMoirreeStatus Then
                _BELLATIA_Main_Config.VideoAntiMoirreeStatus = True
                step1 = 1

                btnAntiMoirree.BackColor = Color.DarkGray

            Else
                _BELLATIA_Main_Config.VideoAntiMoirreeStatus = False
                step1 = _BELLATIA_Main_Config.VideoAntiMoirreeWert
                btnAntiMoirree.BackColor = btn_close.BackColor
            End If
            _NET_USB_API_APT_Set(step1)
        Else
            ' The second interface is opened and closed around each access.
            _open_NET_USBIOE_API()
            sstr = _NET_USBIOE_API_APT_Get()

            If _BELLATIA_Main_Config.VideoAntiMoirreeWert = -1 Then _BELLATIA_Main_Config.VideoAntiMoirreeWert = CInt(sstr)
            If Not _BELLATIA_Main_Config.VideoAntiMoirreeStatus Then
                _BELLATIA_Main_Config.VideoAntiMoirreeStatus = True
                step1 = 1

                btnAntiMoirree.BackColor = Color.Silver

            Else
                _BELLATIA_Main_Config.VideoAntiMoirreeStatus = False
                step1 = _BELLATIA_Main_Config.VideoAntiMoirreeWert
                btnAntiMoirree.BackColor = btn_close.BackColor
            End If
            _NET_USBIOE_API_APT_Set(step1)
            _close_NET_USBIOE_API()
        End If


    End Sub

    ''' <summary>
    ''' With the "AntCam" tag frmMain runs white balance for the camera serial number; otherwise the
    ''' same two interfaces as the anti-moire toggle are used.
    ''' </summary>
    Private Sub btnWBAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWBAuto.Click

        On Error Resume Next
        If btnWBAuto.Tag = "AntCam" Then
            frmMain.Ant_Whitebalance(_BELLATIA_Main_Config._AntCamSerNr)
        Else

            If _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "USB 2860 Device" Then
                _NET_USB_API_WB_Auto()
            Else
                _open_NET_USBIOE_API()
                _NET_USBIOE_API_WB_Auto()
                _close_NET_USBIOE_API()
            End If

        End If

    End Sub

    ''' <summary>
    ''' The first three characters of the trigger interface choose the port. "USB" opens the camera
    ''' button unless the source is one of the two names that the timer reads directly. "COM" sets
    ''' 9600 baud, 8 data bits, no parity and 1 stop bit, and opens the port named by the full
    ''' interface string, for example "COM3", which replaces the reader's port name.
    ''' </summary>
    Private Sub _CamPortopen()

        On Error Resume Next
        Dim tmp As String = ""
        If _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Length > 0 Then
            tmp = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Substring(0, 3)

            Select Case tmp
                Case "USB"
                    If Not (_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET CH04") And Not (_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET HDC1330 camera") Then
                        _open_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle)
                    End If
                Case "COM"
                    If SerialPort1.IsOpen Then SerialPort1.Close()
                    SerialPort1.BaudRate = "19200"
                    _reader._BPS = 9600
                    _reader._Databit = 8
                    _reader._Paritaet = 0
                    _reader._Stopbit = 1
                    _reader._Flusssteuerung = 0

                    SerialPort1.BaudRate = _reader._BPS
                    SerialPort1.PortName = _reader._ComPort
                    SerialPort1.DataBits = _reader._Databit
                    If _reader._Paritaet = 0 Then
                        SerialPort1.Parity = System.IO.Ports.Parity.None
                    End If
                    SerialPort1.StopBits = _reader._Stopbit
                    SerialPort1.PortName = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface
                    SerialPort1.Open()
                    _comport_open = False

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Mirrors _CamPortopen: it closes the camera button or the serial port chosen by the same
    ''' three-character prefix.
    ''' </summary>
    Private Sub _CamPortclose()

        On Error Resume Next
        Dim tmp As String = ""
        If _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Length > 0 Then
            tmp = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Substring(0, 3)

            Select Case tmp
                Case "USB"
                    If Not (_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET CH04") And Not (_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET HDC1330 camera") Then
                        _close_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle)
                    End If
                Case "COM"
                    If SerialPort1.IsOpen Then SerialPort1.Close()

            End Select

        End If

    End Sub


    Private Sub Tim_Signalcheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_Signalcheck.Tick
        Dim key As Boolean = False

        Dim tmp As String = ""
        ' Without a configured interface tmp stays "" and no trigger is polled. "COM3" gives "COM".
        ' "USB START-STOP" gives "USB" and is remapped below.
        If _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Length > 0 Then tmp = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Substring(0, 3)
        If _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface = "USB START-STOP" Then
            tmp = "USB START-STOP"
        End If


        ' The two named sources are read every tick while their state is not 0, and act as soon as
        ' a press is read. Other USB sources act on release: the press starts tracking, and the
        ' action fires once VideoButtonVerzoegerung ticks have passed after release.
        Select Case tmp
            Case "USB"
                If _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET CH04" Or _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET HDC1330 camera" Then
                    ToolStripLabel1.Visible = True
                    If Not _BELLATIA_Main_Config.Videoquelle_Current.state = 0 Then

                        If _read_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle, "FrmVideo") Then key = True
                        If _GlobalDebugText.Length > 0 Then ToolStripLabel1.Text = _GlobalDebugText
                        If key = True Then
                            If _BELLATIA_Main_Config._VideoSeq_aufnahme Then

                                If VideoseqStatus = "Pause" Or VideoseqStatus = "" Then
                                    video_start()
                                Else
                                    video_stop()
                                End If

                            Else
                                ' With a frame frozen and not yet saved, a trigger saves it and
                                ' returns to live; in every other case it only toggles between
                                ' live and frozen.
                                If PictureBox1.Visible = True And Bildspeicherung = False Then
                                    Bildspeicherung_pause = 0
                                    _captSave()
                                    _capture()
                                Else
                                    _capture()

                                End If


                            End If
                        End If
                    End If
                Else


                    If _read_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle, "") Then
                        If Not tmp_Button_UP Then
                            tmp_Button_UP = True
                            videoaufnahmeverzoegerung_timer = 0
                        Else

                        End If
                    Else

                        ' A new press during the countdown neither resets nor restarts it;
                        ' counting simply pauses while the button is down.
                        If tmp_Button_UP Then videoaufnahmeverzoegerung_timer = videoaufnahmeverzoegerung_timer + 1
                        If tmp_Button_UP And videoaufnahmeverzoegerung_timer >= _BELLATIA_Main_Config.Videoquelle_Current.VideoButtonVerzoegerung Then
                            tmp_Button_UP = False
                            If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
                                If VideoseqStatus = "Pause" Or VideoseqStatus = "" Then
                                    video_start()
                                Else
                                    video_stop()
                                End If
                            Else

                                If PictureBox1.Visible = True And Bildspeicherung = False Then
                                    Bildspeicherung_pause = 0
                                    _captSave()
                                    _capture()
                                Else
                                    _capture()

                                End If
                            End If


                        End If

                    End If

                End If

            Case "USB START-STOP"
                If _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET CH04" Or _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET HDC1330 camera" Then


                Else

                    ' A hold and a short press differ here. Held 7 ticks, the duration counter
                    ' reaches 6, which is at least 5, so with a still shown the release saves it
                    ' and goes live at once. A 2-tick press reaches 1 and takes the delayed path
                    ' instead, toggling recording or the still without touching the return timer.
                    If _read_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle, "") Then
                        If Not tmp_Button_UP Then
                            tmp_Button_UP = True
                            videoaufnahmeverzoegerung_timer = 0
                            tastendruckdauer_timer = 0
                        Else
                            tastendruckdauer_timer = tastendruckdauer_timer + 1

                        End If
                    Else

                        If tmp_Button_UP Then videoaufnahmeverzoegerung_timer = videoaufnahmeverzoegerung_timer + 1
                        If tmp_Button_UP And PictureBox1.Visible = True And tastendruckdauer_timer >= 5 Then


                            If PictureBox1.Visible = True And Bildspeicherung = False Then
                                tmp_Button_UP = False
                                Bildspeicherung_pause = 0
                                _captSave()
                                _capture(False)
                            End If
                        ElseIf tmp_Button_UP And videoaufnahmeverzoegerung_timer >= _BELLATIA_Main_Config.Videoquelle_Current.VideoButtonVerzoegerung Then
                            tmp_Button_UP = False
                            If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
                                If VideoseqStatus = "Pause" Or VideoseqStatus = "" Then
                                    video_start()
                                Else
                                    video_stop()
                                End If
                            Else


                                _capture(False)

                            End If


                        End If

                    End If

                End If

            Case "COM"

                ' In foot pedal mode the line that PinChanged recorded is polled while held. A hit
                ' reloads sersigncounter, and acting only when it equals
                ' SerialFoodpedalListenTimer limits a held pedal to one action per that many
                ' ticks: a value of 10 gives about one action per second.
                If sersigncounter > 0 Then sersigncounter = sersigncounter - 1
                If _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterfaceFP = True And sersigncounter <= 0 Then
                    key = False

                    If SerialPort1.CtsHolding And sersignal = "CTS" Then
                        key = True
                        sersigncounter = SerialFoodpedalListenTimer
                    ElseIf SerialPort1.DsrHolding And sersignal = "DSR" Then
                        key = True
                        sersigncounter = SerialFoodpedalListenTimer
                    ElseIf SerialPort1.CDHolding And sersignal = "CD" Then
                        key = True
                        sersigncounter = SerialFoodpedalListenTimer
                    End If
                    If key = True And sersigncounter = SerialFoodpedalListenTimer Then
                        If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
                            If VideoseqStatus = "Pause" Or VideoseqStatus = "" Then
                                video_start()
                            Else
                                video_stop()
                            End If
                        Else


                            If PictureBox1.Visible = True And Bildspeicherung = False Then
                                Bildspeicherung_pause = 0
                                _captSave()
                                _capture()
                            Else
                                _capture()
                            End If

                        End If
                    End If
                Else
                    ' Outside foot pedal mode the action comes from the release that PinChanged
                    ' flagged. Setting tmp_ausloeser to 2 makes each release act only once. In
                    ' still mode a still was already saved by the event, and _capture returns to
                    ' live.
                    If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
                        If tmp_ausloeser = 1 Then
                            tmp_ausloeser = 2


                            If VideoseqStatus = "Pause" Or VideoseqStatus = "" Then
                                video_start()
                            Else
                                video_stop()
                            End If
                        End If

                    Else
                        If tmp_ausloeser = 1 Then
                            tmp_ausloeser = 2
                            _capture()
                        End If
                    End If

                End If

        End Select

    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' A selection of -1 clears the video device selection.
        AxltmmCaptureCtrl2.VideoDevices.Selection = -1

    End Sub
    Private Sub SerialPort1_PinChanged(ByVal sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles SerialPort1.PinChanged


        ' In foot pedal mode this only records which line is high, checking CTS, then DSR, then
        ' CD; the timer does the rest.
        If _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterfaceFP = True Then
            'Open-Floppy-Mode:
            If SerialPort1.CtsHolding Then
                sersignal = "CTS"

            ElseIf SerialPort1.DsrHolding Then
                sersignal = "DSR"
            ElseIf SerialPort1.CDHolding Then
                sersignal = "CD"
            Else
                sersignal = ""
            End If
        Else

            ' Otherwise a release is detected: the key fires when the line that was high before
            ' this event is no longer high. The current high line is then stored for the next
            ' event.
            Dim key As Boolean = False
            Select Case sersignal
                Case Is = "CTS"
                    If Not SerialPort1.CtsHolding Then key = True
                Case Is = "DSR"
                    If Not SerialPort1.DsrHolding Then key = True
                Case Is = "CD"
                    If Not SerialPort1.CDHolding Then key = True
            End Select
            If SerialPort1.CtsHolding Then
                sersignal = "CTS"

            ElseIf SerialPort1.DsrHolding Then
                sersignal = "DSR"
            ElseIf SerialPort1.CDHolding Then
                sersignal = "CD"
            Else
                sersignal = ""

            End If

            If key = True Then
                tmp_ausloeser = 1
                ' When a still is shown, it is saved on the UI thread, as this event comes on a
                ' pool thread. The next tick sees tmp_ausloeser = 1 and calls _capture, which
                ' returns to live.
                If PictureBox1.Visible Then
                    Me.BeginInvoke(New MethodInvoker(AddressOf _captSave))

                End If


            End If


        End If


    End Sub

    Private Sub ToolStripComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.Click

    End Sub
    ''' <summary>
    ''' Replaces the processor list with a text overlay, keeps the overlay object, and sets a
    ''' 20-point white font and blank text. ColorTranslator.ToWin32 turns White into the Win32 color
    ''' value the overlay expects. Load calls this only for the USB strobe light, before the preview
    ''' starts.
    ''' </summary>
    Public Sub _SetVideoProcessors()
        Try


            AxltmmCaptureCtrl2.SelectedVideoProcessors.Clear()

            AxltmmCaptureCtrl2.SelectedVideoProcessors.Add(AxltmmCaptureCtrl2.VideoProcessors.TextOverlay)
            _VideoProcessor_TextOverlay = AxltmmCaptureCtrl2.GetSubObject(Leadtools.Multimedia.CaptureObject.TextOverlay)
            _VideoProcessor_TextOverlay.FontSize = 20
            _VideoProcessor_TextOverlay.EnableOutline = False
            _VideoProcessor_TextOverlay.FontColor = System.Drawing.ColorTranslator.ToWin32(Color.White)
            _VideoProcessor_TextOverlay.OverlayText = " "
            _VideoProcessor_TextOverlay.TextAlignment = 5

        Catch ex As System.Exception

            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the overlay text and repaints at once through DoEvents. When _SetVideoProcessors
    ''' never ran, the overlay is Nothing and On Error Resume Next skips the resulting error.
    ''' </summary>
    Public Sub _SetVideoProcesserValue(ByVal Wert As String)
        On Error Resume Next
        _VideoProcessor_TextOverlay.OverlayText = Wert
        AxltmmCaptureCtrl2.Invalidate(True)
        Me.Invalidate(True)
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Writes the current date and time, converted to text in the current culture, into the
    ''' overlay.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            ' get the current date and time
            Dim str As String = Now


            ' write result 

            _SetVideoProcesserValue(str)

        Catch ex As System.Exception

            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Without a selected processor there is no overlay, so it returns. Otherwise it fetches the
    ''' overlay object again and writes the time in a 20-point font.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        If AxltmmCaptureCtrl2.SelectedVideoProcessors.Count = 0 Then
            Exit Sub
        End If


        Try
            ' Get the TextOverlay object from the control
            Dim TextOverlayObject = CType(AxltmmCaptureCtrl2.GetSubObject(Leadtools.Multimedia.CaptureObject.TextOverlay), LMVTextOverlayLib.LMVTextOverlay)

            ' get the current date and time
            Dim str As String = Now

            ' overlay the text

            TextOverlayObject.OverlayText = str
            TextOverlayObject.FontSize = 20
            TextOverlayObject.EnableOutline = False

        Catch ex As System.Exception

            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A non-empty serial number shows both light buttons in the close button's color. An empty one
    ''' hides them and copies the flags into the strobe control. Each button is enabled by its own
    ''' capability, the strobe panel hides when either capability is missing, and light or strobe
    ''' autostarts from the setting for the current mode, compared without case.
    ''' </summary>
    Private Sub _ucoStrobo_USBLIGHTDeviceChange(ByVal islightOK As Boolean, ByVal isstrobook As Boolean, ByVal DevSernr As String)

        If DevSernr <> "" Then
            btnUsbLightLight.Visible = True
            btnUsbLightStrobo.Visible = True
            btnUsbLightLight.BackColor = btn_close.BackColor
            btnUsbLightStrobo.BackColor = btn_close.BackColor

        Else
            btnUsbLightLight.Visible = False
            btnUsbLightStrobo.Visible = False

            _ucoStrobo._IsStroboBtnOn = isstrobook
            _ucoStrobo._IsLightBtnOn = islightOK

        End If
        btnUsbLightLight.Enabled = islightOK
        btnUsbLightStrobo.Enabled = isstrobook
        If Not islightOK Or Not isstrobook Then _ucoStrobo.Visible = False


        If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
            If (_Strobo.Strobo_AutostartVideo.ToLower() = "continuous light") And islightOK Then UsbLightLight()
            If (_Strobo.Strobo_AutostartVideo.ToLower() = "stroboscopy light") And isstrobook Then UsbLightStrobo()
        Else
            If (_Strobo.Strobo_AutostartLiveBild.ToLower() = "continuous light") And islightOK Then UsbLightLight()
            If (_Strobo.Strobo_AutostartLiveBild.ToLower() = "stroboscopy light") And isstrobook Then UsbLightStrobo()
        End If

    End Sub

    ''' <summary>
    ''' Shows each new strobe frequency in the video overlay; the sleep value is not used here.
    ''' </summary>
    Private Sub _ucoStrobo_USBLIGHTFrequenzChange(ByVal _Value As String, ByVal _Sleep As Integer)
        _SetVideoProcesserValue(_Value)

    End Sub

    ''' <summary>
    ''' "UPDATE", in any case, shows the update label and asks whether to start the strobe update
    ''' now; any other value hides the label.
    ''' </summary>
    Private Sub _ucoStrobo_USBLIGHTUpdateInfo(ByVal _Value As String)

        If _Value.ToUpper = "UPDATE" Then
            lblUsbLightUpdateInfo.Visible = True
            Sprache_lesen("Strobo_UpdateQuestion")

            If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
                _ucoStrobo._StartUpdateStrobo()
            End If
        Else
            lblUsbLightUpdateInfo.Visible = False
        End If

    End Sub

    Private Sub frmVideo_MdiChildActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate

    End Sub

    Private Sub frmVideo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

    End Sub

    Private Sub frmVideo_QueryAccessibilityHelp(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryAccessibilityHelpEventArgs) Handles Me.QueryAccessibilityHelp

    End Sub

    Private Sub frmVideo_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub frmVideo_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    ''' <summary>
    ''' A right click opens the strobe configuration. A left click first switches a running strobe
    ''' off, which also clears the light flag, so the toggle that follows then turns the light on.
    ''' </summary>
    Private Sub btnUsbLightLight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnUsbLightLight.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            _ucoStrobo.Visible = True
            _ucoStrobo.btnConfig_MouseDown(sender, e)
        Else


            If _ucoStrobo._IsStroboBtnOn Then UsbLightStrobo()

            UsbLightLight()

        End If
    End Sub

    ''' <summary>
    ''' Off: hides the panel, clears the flag and sets the current to 0. On: shows the panel at 280
    ''' px wide, moves it back to the right edge, and sets the configured current.
    ''' </summary>
    Public Sub UsbLightLight()
        If _ucoStrobo._IsLightBtnOn Then
            _ucoStrobo.Visible = False
            _ucoStrobo._IsLightBtnOn = False
            _ucoStrobo._SetLightOnOff(False)
            _ucoStrobo._SetLightValue(0)

        Else

            _ucoStrobo.Visible = True
            _ucoStrobo._IsLightBtnOn = True
            _ucoStrobo._SetLightOnOff(False)
            _ucoStrobo.Width = 280
            frmVideo_SizeChanged(Nothing, Nothing)
            _ucoStrobo._SetLightValue(_Strobo.Strobo_KonfigStrom)

        End If
    End Sub

    Private Sub btnUsbLightStrobo_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUsbLightStrobo.LocationChanged

    End Sub

    Private Sub btnUsbLightStrobo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnUsbLightStrobo.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            _ucoStrobo.Visible = True
            _ucoStrobo.btnConfig_MouseDown(sender, e)
        Else

            UsbLightStrobo()
        End If
    End Sub

    ''' <summary>
    ''' Off clears the overlay text and also the light flag. On widens the panel to 807 px, moves it
    ''' to the right edge, and starts the strobe with the configured current.
    ''' </summary>
    Public Sub UsbLightStrobo()
        If _ucoStrobo._IsStroboBtnOn Then

            _ucoStrobo.Visible = False
            _ucoStrobo._IsStroboBtnOn = False
            _ucoStrobo._SetStroboValue(False, 0)
            _SetVideoProcesserValue("")
            _ucoStrobo._IsLightBtnOn = False

        Else

            _ucoStrobo.Visible = True
            _ucoStrobo._IsStroboBtnOn = True
            _ucoStrobo.Width = 807
            frmVideo_SizeChanged(Nothing, Nothing)
            _ucoStrobo._SetStroboValue(True, _Strobo.Strobo_KonfigStrom)

        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' Keeps the strobe panel 10 px from the right edge. On Error Resume Next covers a form with no
    ''' strobe control, where _ucoStrobo is Nothing.
    ''' </summary>
    Private Sub frmVideo_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        On Error Resume Next


        _ucoStrobo.Left = Me.Width - _ucoStrobo.Width - 10
    End Sub

    ''' <summary>
    ''' The start button is shown once; it reveals the toggle if configured and runs its first
    ''' click, which switches anti-moire on when it was off.
    ''' </summary>
    Private Sub btnStartAntimorray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartAntimorray.Click
        btnStartAntimorray.Visible = False
        btnAntiMoirree.Visible = _BELLATIA_Main_Config.VideoAntiMoirree

        _startupAntiMorree()
    End Sub

    ''' <summary>
    ''' A right click shows the H.264 encoder's capability value when that sub-object exists; the
    ''' call is late-bound through Object.
    ''' </summary>
    Private Sub btn_VidSeq_Start_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_VidSeq_Start.MouseDown
        On Error Resume Next

        If e.Button <> Windows.Forms.MouseButtons.Right Then Exit Sub
        Dim theobject As Object = CType(AxltmmCaptureCtrl2.GetSubObject(Leadtools.Multimedia.CaptureObject.H264VideoCompressor), LMH264EncoderLib.ILMH264Encoder)
        If IsNothing(theobject) = False Then
            MsgBox(theobject.Capability)

        End If

    End Sub


    ''' <summary>
    ''' Stops the strobe control if one was created.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            If Not IsNothing(_ucoStrobo) Then _ucoStrobo._StopStrobo()
        Catch ex As System.Exception

            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A right click on Close shows or hides the dropped-frames field in video mode.
    ''' </summary>
    Private Sub btn_close_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn_close.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If _BELLATIA_Main_Config._VideoSeq_aufnahme Then _sbmain_2.Visible = Not _sbmain_2.Visible
        End If
    End Sub

    ''' <summary>
    ''' After confirmation it deletes the file named in the image's Tag and empties the box. The
    ''' Image object can also be the one in PictureBox1 and moves along the strip, so clearing its
    ''' Tag affects every place it is shown.
    ''' </summary>
    Private Sub Preview_Box_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview_Box_1.Click
        If Preview_Box_1.Image Is Nothing Then Exit Sub
        Sprache_lesen("EDAVMain_btn_Delete_1")

        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then

            MsgBox(Preview_Box_1.Image.Tag)
            _FileDelete(Preview_Box_1.Image.Tag)
            Preview_Box_1.Image.Tag = ""

            Preview_Box_1.Image = Nothing


        End If
    End Sub
    ''' <summary>
    ''' FileInfo.Delete does not throw for a missing file, and other errors are skipped, so a failed
    ''' delete passes silently.
    ''' </summary>
    Public Sub _FileDelete(ByVal _Filename As String)
        On Error Resume Next

        Dim fie As New System.IO.FileInfo(_Filename)
        fie.Delete()
        fie = Nothing
    End Sub

    ''' <summary>
    ''' Same confirmation and delete as box 1, for the image now in box 2.
    ''' </summary>
    Private Sub Preview_Box_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview_Box_2.Click
        If Preview_Box_2.Image Is Nothing Then Exit Sub
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            _FileDelete(Preview_Box_2.Image.Tag)
            Preview_Box_2.Image.Tag = ""
            Preview_Box_2.Image = Nothing
        End If

    End Sub

    Private Sub Preview_Box_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview_Box_3.Click
        If Preview_Box_3.Image Is Nothing Then Exit Sub
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            _FileDelete(Preview_Box_3.Image.Tag)
            Preview_Box_3.Image.Tag = ""

            Preview_Box_3.Image = Nothing

        End If

    End Sub

    Private Sub Preview_Box_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview_Box_4.Click
        If Preview_Box_4.Image Is Nothing Then Exit Sub
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            _FileDelete(Preview_Box_4.Image.Tag)
            Preview_Box_4.Image.Tag = ""

            Preview_Box_4.Image = Nothing

        End If

    End Sub

    Private Sub Preview_Box_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview_Box_5.Click
        If Preview_Box_5.Image Is Nothing Then Exit Sub
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            _FileDelete(Preview_Box_5.Image.Tag)
            Preview_Box_5.Image.Tag = ""
            Preview_Box_5.Image = Nothing

        End If

    End Sub

    Private Sub Preview_Box_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview_Box_6.Click
        If Preview_Box_6.Image Is Nothing Then Exit Sub
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            _FileDelete(Preview_Box_6.Image.Tag)
            Preview_Box_6.Image.Tag = ""
            Preview_Box_6.Image = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Box 7 holds the oldest image; the next save pushes it out of the strip without deleting its
    ''' file.
    ''' </summary>
    Private Sub Preview_Box_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Preview_Box_7.Click
        If Preview_Box_7.Image Is Nothing Then Exit Sub
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            _FileDelete(Preview_Box_7.Image.Tag)
            Preview_Box_7.Image.Tag = ""
            Preview_Box_7.Image = Nothing

        End If

    End Sub

    Private Sub btnUsbLightStrobo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsbLightStrobo.Click

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub btnUsbLightLight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsbLightLight.Click

    End Sub
End Class
