' Wraps a Leadtools CaptureCtrl in a form that shows live video, freezes stills and records video
' sequences. The config flag _VideoSeq_aufnahme picks one of two modes. In still mode, _capture
' toggles between the live control and a PictureBox holding a grabbed frame, and Tim_Bildaufnahme
' toggles back to live. In sequence mode, VideoseqStatus ("", "Aufnahme", "Pause") drives
' video_start and video_stop. Toolbar buttons and the Tim_Signalcheck poll trigger these paths;
' the poll reads a USB camera button or serial pin state that SerialPort1_PinChanged leaves in the
' shared fields sersignal and tmp_ausloeser.
#If DEBUG Then
#Const __DEBUG__ = True
#End If

Public Class frmVideo
    Inherits System.Windows.Forms.Form
    Public Event Progress As Leadtools.Multimedia.ProgressEventHandler

    Private AxltmmCaptureCtrl2 As Leadtools.Multimedia.CaptureCtrl = New Leadtools.Multimedia.CaptureCtrl()

    Private instance As Leadtools.Multimedia.CaptureCtrl
    Private handler As Leadtools.Multimedia.ProgressEventHandler

    ''' <summary>
    ''' Holds the size mode last set by VideoGroesse; _StartupSetLayout applies it to the capture
    ''' control, the PictureBox and the two size buttons.
    ''' </summary>
    Dim tmpVideogroessemaximieren As Boolean
    ''' <summary>
    ''' Set to False at the start of every _capture. The trigger handlers save a still only while
    ''' the PictureBox is shown and this flag is False.
    ''' </summary>
    Dim Bildspeicherung As Boolean = False
    Dim Bildspeicherung_pause As Integer = 0
    Dim Bildspeicherung_pause_counter As Integer = 5
    ''' <summary>
    ''' The shown code never reads or writes this flag after its initializer.
    ''' </summary>
    Dim bildaufnahmeok As Boolean = False
    'Auch VideoseqStatus
    Dim VideoseqStatus As String = ""
    ''' <summary>
    ''' The shown code never reads or writes this flag after its initializer.
    ''' </summary>
    Dim videosavestart As Boolean = False
    ''' <summary>
    ''' True while a debounced camera button press is waiting for release; Tim_Signalcheck reads and
    ''' clears it.
    ''' </summary>
    Dim tmp_Button_UP As Boolean = False
    ''' <summary>
    ''' Counts Tim_Signalcheck ticks on which the button read as not pressed since the press;
    ''' compared against VideoButtonVerzoegerung.
    ''' </summary>
    Dim videoaufnahmeverzoegerung_timer As Long

    'SerialPort
    Dim sersigncounter As Integer = 0
    ''' <summary>
    ''' Last high serial line ("CTS", "DSR", "CD" or ""), written by SerialPort1_PinChanged and
    ''' matched by the timer in FP mode.
    ''' </summary>
    Dim sersignal As String = ""
    'Einmal = 1 / Kontinuierliche = 2
    Dim tmp_ausloeser As Integer

    'Log4Net
    Public _CommonLogger As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.ToString())

    Public Sub New()
        InitializeComponent()
        ' These handlers are wired here instead of with Handles clauses, so adding Handles to any
        ' of them would run it twice per event.
        AddHandler Me.FormClosing, AddressOf frmVideo_FormClosing
        AddHandler Me.KeyDown, AddressOf frmVideo_KeyDown
        AddHandler Me.Load, AddressOf frmVideo_Load
        AddHandler btn_VidSeq_Save.Click, AddressOf btn_VidSeq_Save_Click
        AddHandler btnAntiMoirree.Click, AddressOf btnAntiMoirree_Click
        AddHandler btnWBAuto.Click, AddressOf btnWBAuto_Click
    End Sub

    Private Sub frmVideo_Leave(sender As Object, e As System.EventArgs) Handles Me.Leave

    End Sub

    Private Sub SetDefaultFormat()
        Dim x As String, fileExt As String = Nothing
        Dim nIndex As Integer = 0

        ' The file name is rebuilt below: with TargetFile "...\capture.avi", LastIndexOf(".") + 1
        ' points just past the dot, Remove keeps "...\capture." and the new extension is appended.
        AxltmmCaptureCtrl2.TargetFile = Application.StartupPath & "\capture.avi"
        x = AxltmmCaptureCtrl2.VideoCaptureStreamType
        ' Only this exact stream-type GUID, compared case-insensitively, selects the mpg target
        ' with the compressors, processors and audio device deselected; every other type gets an
        ' avi target.
        If x.Equals("{E436EB83-524F-11CE-9F53-0020AF0BA770}", StringComparison.InvariantCultureIgnoreCase) Then
            fileExt = AxltmmCaptureCtrl2.TargetFile
            nIndex = fileExt.LastIndexOf(".") + 1
            AxltmmCaptureCtrl2.TargetFile = fileExt.Remove(nIndex) & "mpg"
            AxltmmCaptureCtrl2.TargetFormat = CType(11, Leadtools.Multimedia.TargetFormatType)
            AxltmmCaptureCtrl2.AudioCompressors.Selection = -1
            AxltmmCaptureCtrl2.VideoCompressors.Selection = -1
            AxltmmCaptureCtrl2.SelectedVideoProcessors.Clear()
            AxltmmCaptureCtrl2.SelectedAudioProcessors.Clear()
            AxltmmCaptureCtrl2.AudioDevices.Selection = -1
        Else
            fileExt = AxltmmCaptureCtrl2.TargetFile
            nIndex = fileExt.LastIndexOf(".") + 1
            AxltmmCaptureCtrl2.TargetFile = fileExt.Remove(nIndex) & "avi"
            AxltmmCaptureCtrl2.TargetFormat = Leadtools.Multimedia.TargetFormatType.Avi
        End If
    End Sub

    ' Check the size of the video and layout the form
    Private Sub _StartupSetLayout()
        Me.BackColor = System.Drawing.Color.DarkGray

        Me.PictureBox1.BackColor = System.Drawing.Color.Black

        ' Repeats VideoGroesse so the stored size mode is applied at startup without changing
        ' tmpVideogroessemaximieren.
        If tmpVideogroessemaximieren = True Then
            AxltmmCaptureCtrl2.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.Stretch
            Me.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            btn_Videogross.Visible = False
            btn_Videoklein.Visible = True
        Else
            AxltmmCaptureCtrl2.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.Normal
            Me.PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
            btn_Videogross.Visible = True
            btn_Videoklein.Visible = False
        End If
        ' The still PictureBox starts hidden, so the live control is seen first. Fill docking lets
        ' a shown still cover the whole client area.
        Me.PictureBox1.Visible = False
        Me.PictureBox1.Dock = DockStyle.Fill

        ' In sequence mode the status bar is shown and the still and image-tuning buttons are
        ' hidden. Otherwise only btn_capstart remains, and the sequence buttons are hidden.
        If _BELLATIA_Main_Config._VideoSeq_aufnahme = True Then
            _sbmain.Visible = True
            _sbmain.BackColor = Me.BackColor

            btn_capstart.Visible = False
            btn_capstop.Visible = False
            btn_VidSeq_Stop.Enabled = False
            btn_Bildaufnahme.Visible = False

            btnAntiMoirree.Visible = False
            btnWBAuto.Visible = False

            btn_VidSeq_Save.Visible = False
        Else
            _sbmain.Visible = False
            btn_VidSeq_Start.Visible = False
            btn_VidSeq_Stop.Visible = False
            btn_VidSeq_Save.Visible = False

            btn_capstop.Visible = False
            btn_capstart.Visible = True
            btn_Bildaufnahme.Visible = False
        End If

        'Timer einstellen
        Tim_Bildaufnahme.Interval = 5000
        ' Replaces the 5000 set just before with the per-source delay; WinForms throws if Interval
        ' is set to 0 or less.
        Tim_Bildaufnahme.Interval = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface_Verzoegerung

    End Sub

    Public Sub Sprache_setzen()
        'Sprache lesen und setzen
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
    End Sub

    'Anti Morree einstellen
    Public Sub _startupAntiMorree()
        Dim _wert As String

        ' The hardware is only queried when anti-moiré is enabled in the config; otherwise the
        ' stored VideoAntiMoirreeStatus is used unchanged. A reply of exactly "1" counts as on,
        ' and any other value as off.
        If _BELLATIA_Main_Config.VideoAntiMoirree = True Then
            _wert = 0
            Call _open_NET_USBIOE_API()
            _wert = _NET_USBIOE_API_APT_Get()
            Call _close_NET_USBIOE_API()
            If _wert <> "1" Then
                _BELLATIA_Main_Config.VideoAntiMoirreeStatus = False
            Else
                _BELLATIA_Main_Config.VideoAntiMoirreeStatus = True
            End If

        End If

        ' The button colour marks the state: DarkGray while on, and the close button's colour
        ' while off.
        If _BELLATIA_Main_Config.VideoAntiMoirreeStatus = False Then
            btnAntiMoirree.BackColor = btn_close.BackColor
        Else
            btnAntiMoirree.BackColor = System.Drawing.Color.DarkGray
        End If

    End Sub


    Public Sub BuildVideoSizeMenu()
        Dim numberOfSizes As Integer = 0
        Dim x As Long
        Dim y As Long
        Dim videoSize As Leadtools.Multimedia.CaptureSize
        Dim s As String = Nothing


        ' Items are added in the same order as VideoCaptureSizes, so a combo index equals a
        ' collection index; a 640 by 480 entry is shown as "640x480". The combo is disabled when
        ' the device reports no sizes.
        ToolStripComboBox1.Items.Clear()
        numberOfSizes = AxltmmCaptureCtrl2.VideoCaptureSizes.Count
        ToolStripComboBox1.Enabled = numberOfSizes > 0

        If numberOfSizes > 0 Then
            For Each videoSize In AxltmmCaptureCtrl2.VideoCaptureSizes
                s = videoSize.Width.ToString() & "x" & videoSize.Height.ToString()
                ToolStripComboBox1.Items.Add(s)
            Next
        End If
        If AxltmmCaptureCtrl2.VideoCaptureSizes.Selection >= 0 Then
            videoSize = AxltmmCaptureCtrl2.VideoCaptureSizes.Item(AxltmmCaptureCtrl2.VideoCaptureSizes.Selection)
        End If
        x = AxltmmCaptureCtrl2.Left
        y = AxltmmCaptureCtrl2.Top

    End Sub

    ' Start the capture if the capture state is not running or paused
    Private Sub _StartupStartCapture()

        Try
            ' Start the capture if the capture state is not 
            ' running or paused
            AxltmmCaptureCtrl2.Preview = True
            ' For source state 1 on "NET CH04" only preview is switched on. Otherwise, in sequence
            ' mode, a capture is started at once in mode 6.
            If _BELLATIA_Main_Config.Videoquelle_Current.state = 1 And _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET CH04" Then
            ElseIf _BELLATIA_Main_Config._VideoSeq_aufnahme = True Then
                AxltmmCaptureCtrl2.StartCapture(CType(6, Leadtools.Multimedia.CaptureMode))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' In case the Visual Basic close caused the capture to stop, stop it explicitly
    Private Sub _StopStartCapture()
        Try
            AxltmmCaptureCtrl2.StopCapture()
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try
    End Sub

    ' Close the form
    Private Sub btn_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub


    ' Start the capture if the capture state is not running or paused
    Private Sub btn_capstart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_capstart.Click
        _capture()

    End Sub

    Private Sub _capture()

        ' An error in any step jumps to Fehler and shows its description, so the visibility and
        ' timer changes after the failing call are skipped.
        On Error GoTo Fehler

        Bildspeicherung = False

        ' Hidden PictureBox means live view: a frame is grabbed by briefly starting and stopping a
        ' mode 6 capture, then it is shown over the hidden live control, and the timer is started
        ' so the next tick calls _capture again and returns to live.
        If Me.PictureBox1.Visible = False Then
            Bildspeicherung_pause = 0

            AxltmmCaptureCtrl2.StartCapture(CType(6, Leadtools.Multimedia.CaptureMode))
            Me.PictureBox1.Image = AxltmmCaptureCtrl2.GetStillImage(1000)
            AxltmmCaptureCtrl2.StopCapture()

            Me.PictureBox1.Visible = True

            AxltmmCaptureCtrl2.Visible = False

            btn_capstop.Visible = True
            btn_capstart.Visible = False
            btn_Bildaufnahme.Visible = True

            Tim_Bildaufnahme.Start()

        Else
            ' Still shown: the still is hidden, the live control returns and the timer stops, so a
            ' user or trigger action cuts the still display short.
            Me.PictureBox1.Visible = False
            AxltmmCaptureCtrl2.Visible = True

            btn_capstop.Visible = False
            btn_capstart.Visible = True
            btn_Bildaufnahme.Visible = False

            Tim_Bildaufnahme.Stop()

        End If
        GoTo Weiter
Fehler:
        MsgBox(Err.Description)
Weiter:
    End Sub

    Private Sub btn_capstop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_capstop.Click
        _capture()
    End Sub

    Private Sub btn_Bildaufnahme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Bildaufnahme.Click
        ' Saves the still first, then toggles back to live, so the image must still be in the
        ' PictureBox when _captSave runs.
        _captSave()
        _capture()

    End Sub
    Private Sub Tim_Bildaufnahme_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_Bildaufnahme.Tick
        ' Each tick ends a frozen still by toggling back to live; _capture stops the timer on that
        ' path, so the tick fires once per still.
        _capture()
    End Sub


    Private Sub btn_Videogross_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Videogross.Click
        VideoGroesse(True)
    End Sub

    Private Sub btn_Videoklein_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Videoklein.Click
        VideoGroesse(False)
    End Sub

    Private Sub VideoGroesse(Art As Boolean)
        tmpVideogroessemaximieren = Art

        If tmpVideogroessemaximieren = True Then
            AxltmmCaptureCtrl2.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.Stretch
            Me.PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
            btn_Videogross.Visible = False
            btn_Videoklein.Visible = True
        Else
            AxltmmCaptureCtrl2.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.Normal
            Me.PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
            btn_Videogross.Visible = True
            btn_Videoklein.Visible = False
        End If

    End Sub

    Private Sub btn_VidSeq_Stop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_VidSeq_Stop.Click
        video_stop()
    End Sub

    Public Sub video_stop()
        ' The status is set to "Pause" before PauseCapture, which makes video_start resume with
        ' RunCapture instead of a new DoCapture.
        VideoseqStatus = "Pause"

        AxltmmCaptureCtrl2.PauseCapture()

        video_WriteCaptureStatus(True)

        btn_VidSeq_Start.Enabled = True
        btn_VidSeq_Stop.Enabled = False
    End Sub


    'Siehe auch AxltmmCaptureCtrl2_Progress
    Public Sub video_WriteCaptureStatus(ByVal bCompleted As Boolean)
        ' Writes only in sequence mode while recording. With bCompleted False it shows raw counts;
        ' with True it adds rates derived from them.
        If _BELLATIA_Main_Config._VideoSeq_aufnahme <> True Then Exit Sub
        If VideoseqStatus <> "Aufnahme" Then Exit Sub

        Dim avgFrameFps As Double
        Dim nDroppedFrames As Integer
        Dim frames As Integer
        Dim avgFrameSize As Integer
        Dim mbPerSec As Double
        Dim captureTime As Double
        Dim s As String


        nDroppedFrames = AxltmmCaptureCtrl2.DroppedFrames
        frames = AxltmmCaptureCtrl2.DeliveredFrames
        captureTime = AxltmmCaptureCtrl2.CaptureTime
        avgFrameSize = AxltmmCaptureCtrl2.AverageFrameSize

        If bCompleted = False Then
            s = "Captured " & frames & " frames in " & captureTime & " sec (" & nDroppedFrames & " dropped)"
            Me._sbmain_1.Text = s
        Else
            ' Example: 300 frames in 10 sec give 30 fps, and an average frame of 50000 bytes gives
            ' 50000 * 30 / 1000000 = 1.5 MB/sec.
            avgFrameFps = frames / captureTime
            mbPerSec = (avgFrameSize * avgFrameFps) / (1000 * 1000)
            s = "Captured " & frames & " frames in " & captureTime & " sec (" & nDroppedFrames & " dropped): " & avgFrameFps & " fps " & mbPerSec & " MB/sec"
            Me._sbmain_1.Text = s

        End If

    End Sub

    'Pause to Aufnahme
    Private Sub btn_VidSeq_Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_VidSeq_Start.Click
        video_start()

    End Sub

    Public Sub video_start()
        ' Resuming from "Pause" continues the same capture. Any other status starts a new one in
        ' mode 1 when audio recording is on and the audio device name is not blank, and in mode 2
        ' otherwise.
        If VideoseqStatus = "Pause" Then
            VideoseqStatus = "Aufnahme"
            AxltmmCaptureCtrl2.RunCapture()
        Else
            VideoseqStatus = "Aufnahme"
            If _BELLATIA_Main_Config.Videoquelle_Video_Current.Audioaufnahme = True And Len(Trim(_BELLATIA_Main_Config.Videoquelle_Video_Current.Audiodevice)) > 0 Then
                DoCapture(1)
            Else
                DoCapture(2)
            End If
        End If
        ' The buttons follow the status after the call, so a failed DoCapture, which resets the
        ' status to "", leaves Start enabled and Stop disabled.
        btn_VidSeq_Start.Enabled = VideoseqStatus <> "Aufnahme"
        btn_VidSeq_Stop.Enabled = VideoseqStatus = "Aufnahme"

    End Sub
#Region "VideoSeq"

    Sub DoCapture(ByVal nMode As Integer)
        On Error GoTo Fehler


        ' ReadyCapture must come before StartCapture with the same mode. On any error the status
        ' is cleared so the next video_start tries a fresh capture.
        AxltmmCaptureCtrl2.ReadyCapture(nMode)

        AxltmmCaptureCtrl2.StartCapture(nMode)
        Err.Clear()
        GoTo Weiter
Fehler:
        MsgBox(Err.Description)
        Err.Clear()
        VideoseqStatus = ""
Weiter:
    End Sub 'DoCapture
#End Region


    Private Sub AxltmmCaptureCtrl2_Progress(ByVal sender As Object, ByVal e As Leadtools.Multimedia.ProgressEventArgs)
        ' Passes False, so only the running counts are shown and no rate is computed mid-capture.
        video_WriteCaptureStatus(False)

    End Sub


    Private Sub _CamPortclose()
        ' The interface string is expected to begin with a three-letter prefix; Substring(0, 3)
        ' throws for a one- or two-character value.
        If _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Length <= 0 Then Exit Sub

        Dim Eintrag As String = ""

        Eintrag = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Substring(0, 3)
        Select Case Eintrag
            Case "USB"
                ' The "NET CH04" source is the one whose LCAM button is left open here.
                If _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle <> "NET CH04" Then
                    Call _close_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle)
                End If

            Case "COM"
                If SerialPort1.IsOpen = True Then
                    SerialPort1.Close()
                End If
        End Select
        Exit Sub

    End Sub

    Private Sub Tim_Signalcheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tim_Signalcheck.Tick
        Dim ergebnis As Boolean = False
        Dim tmp As String
        Dim tmpSerIntFP As Boolean

        tmp = ""
        ' The same three-letter prefix picks the trigger source; an empty interface leaves tmp as
        ' "", so no case runs.
        If _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Length > 0 Then tmp = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface.Substring(0, 3)
        Select Case tmp
            Case "USB"
                ' "NET CH04" is not debounced: every tick on which the button reads true and state
                ' is not 0 toggles recording or the still view.
                If _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET CH04" Then
                    If _BELLATIA_Main_Config.Videoquelle_Current.state <> 0 Then
                        ergebnis = _read_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle)
                        If ergebnis = True Then
                            If _BELLATIA_Main_Config._VideoSeq_aufnahme = True Then
                                ' In sequence mode a press starts recording from "" or "Pause" and
                                ' pauses it while recording. In still mode, a still that has not
                                ' yet been saved is saved before returning to live, and otherwise
                                ' the view just toggles.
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
                Else
                    ' Other USB sources act on release. The first pressed tick arms tmp_Button_UP
                    ' and zeroes the counter, and later pressed ticks leave the counter alone.
                    ' With a delay of 3, the action fires on the third not-pressed tick.
                    ergebnis = _read_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle)
                    If ergebnis = True Then
                        If tmp_Button_UP = False Then
                            tmp_Button_UP = True
                            videoaufnahmeverzoegerung_timer = 0
                        End If
                    Else
                        If tmp_Button_UP = True Then videoaufnahmeverzoegerung_timer = videoaufnahmeverzoegerung_timer + 1
                        If tmp_Button_UP = True And videoaufnahmeverzoegerung_timer >= _BELLATIA_Main_Config.Videoquelle_Current.VideoButtonVerzoegerung Then
                            tmp_Button_UP = False
                            If _BELLATIA_Main_Config._VideoSeq_aufnahme = True Then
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

            Case "COM"
                'Counter Signal=frei
                If sersigncounter > 0 Then sersigncounter = sersigncounter - 1
                tmpSerIntFP = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterfaceFP
                If tmpSerIntFP = True And sersigncounter <= 0 Then
                    ergebnis = False
                    ' The line must both be high now and match the line recorded by PinChanged;
                    ' CTS is tested before DSR, and DSR before CD.
                    If SerialPort1.CtsHolding = True And sersignal = "CTS" Then
                        ergebnis = True
                        sersigncounter = 3
                    ElseIf SerialPort1.DsrHolding = True And sersignal = "DSR" Then
                        ergebnis = True
                        sersigncounter = 3
                    ElseIf SerialPort1.CDHolding = True And sersignal = "CD" Then
                        ergebnis = True
                        sersigncounter = 3
                    End If

                    If ergebnis = True And sersigncounter = 3 Then
                        If PictureBox1.Visible = True And Bildspeicherung = False Then
                            Bildspeicherung_pause = 0
                            _captSave()
                            _capture()
                        Else
                            _capture()
                        End If
                    End If
                Else
                    ' Reached in non-FP mode and also during the FP lockout. A pending edge from
                    ' PinChanged (1) is consumed by setting 2, so _capture runs once per edge.
                    If tmp_ausloeser = 1 Then
                        tmp_ausloeser = 2
                        _capture()
                    End If
                End If
        End Select

    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' Setting the selection to -1 deselects the video device, which leaves the control without
        ' a video source.
        AxltmmCaptureCtrl2.VideoDevices.Selection = -1
    End Sub

    Private Sub SerialPort1_PinChanged(sender As Object, e As System.IO.Ports.SerialPinChangedEventArgs) Handles SerialPort1.PinChanged
        Dim tmpSerIntFP As Boolean
        Dim sersignal_tmp As Boolean
        Dim tmp As String

        tmpSerIntFP = _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterfaceFP
        ' In FP mode the handler only records which line is high, with CTS before DSR before CD;
        ' the Tim_Signalcheck poll acts on it.
        If tmpSerIntFP = True Then
            If SerialPort1.CtsHolding = True Then
                sersignal = "CTS"
            ElseIf SerialPort1.DsrHolding = True Then
                sersignal = "DSR"
            ElseIf SerialPort1.CDHolding = True Then
                sersignal = "CD"
            Else
                sersignal = ""
            End If
        Else
            ' Non-FP mode reacts to a falling edge: if the line recorded last time is now low, a
            ' trigger is flagged. Example: recorded "CTS", CTS drops while DSR is high, so a
            ' trigger fires and "DSR" is recorded.
            sersignal_tmp = False

            tmp = sersignal
            Select Case tmp
                Case "CTS"
                    'Pegel unterschritten
                    tmpSerIntFP = SerialPort1.CtsHolding
                    If tmpSerIntFP = False Then sersignal_tmp = True
                Case "DSR"
                    tmpSerIntFP = SerialPort1.DsrHolding
                    If tmpSerIntFP = False Then sersignal_tmp = True
                Case "CD"
                    tmpSerIntFP = SerialPort1.CDHolding
                    If tmpSerIntFP = False Then sersignal_tmp = True
            End Select

            ' The recorded line is refreshed after the edge test, so the next event compares
            ' against the current state.
            If SerialPort1.CtsHolding = True Then
                sersignal = "CTS"
            ElseIf SerialPort1.DsrHolding = True Then
                sersignal = "DSR"
            ElseIf SerialPort1.CDHolding = True Then
                sersignal = "CD"
            Else
                sersignal = ""
            End If
            ' The still is saved on the UI thread, as this event comes on a pool thread, and the
            ' timer's _capture then returns to live.
            If sersignal_tmp = True Then
                tmp_ausloeser = 1
                If PictureBox1.Visible = True Then Me.BeginInvoke(New MethodInvoker(AddressOf _captSave))
            End If

        End If

    End Sub


End Class
#If DEBUG Then
#Const __DEBUG__ = False
#End If
