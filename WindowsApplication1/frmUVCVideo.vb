' Shows a DirectShow camera's live picture through AForge and saves snapshots into a folder that
' is read from the command line, while twelve preview boxes show the latest captures with the
' newest on top. Load parses the command line, reads settings, lists the cameras and selects one,
' which builds videoDevice and the capability arrays. Shown then calls the connect handler, which
' applies the chosen resolutions and starts the player. A snapshot arrives through SnapshotFrame
' and is passed to the UI thread, where it is saved and loaded into the previews, or shown
' directly. Hovering a preview shows a large copy over the video with a delete icon, and deleting
' removes the file and moves the later previews up.
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime
Imports System
Imports System.Text
Imports System.Windows.Forms
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.IO


''' <summary>
''' Video Capture Demo application
''' </summary> 
Public Class frmUVCVideo
    ' Video capture device
    Public videoDevices As FilterInfoCollection
    ''' <summary>
    ''' A new instance is created on each device selection from the chosen entry's moniker. Connect,
    ''' Disconnect and the trigger all act on whichever instance is current at the time.
    ''' </summary>
    Public videoDevice As VideoCaptureDevice
    ' Video and snapshot capabilities of current device
    Public videoCapabilities As VideoCapabilities()
    ''' <summary>
    ''' Set by the device selection handler, either from the device or to an empty array when no
    ''' device is found. EnableConnectionControls reads its Length, so a selection must happen
    ''' before that call.
    ''' </summary>
    Public snapshotCapabilities As VideoCapabilities()
    ''' <summary>
    ''' Folder prefix for saved pictures, replaced from the command line in Load. File names are
    ''' appended by plain concatenation, so the path must end with a backslash.
    ''' </summary>
    Private _Datenpfad_aktuell As String = "c:\Temp\UVCTEST\"


    Private timestart As DateTime
    Private timestop As DateTime
    ''' <summary>
    ''' The current size mode of the player. _StartupDevice seeds it from _Videogroessemaximieren
    ''' and VideoGroesse changes it.
    ''' </summary>
    Private tmpVideogroessemaximieren As Boolean
    ''' <summary>
    ''' Width divided by height of the active video resolution. VideoGroesse uses it to size the
    ''' player in the maximized mode, and each connect replaces it.
    ''' </summary>
    Private tmpVideoGroesseRelation As Double = 1.33
    ''' <summary>
    ''' When True, CreateCaptureControle hides Panel1, the preview column.
    ''' </summary>
    Private _VideoSeq_aufnahme As Boolean = False
    ''' <summary>
    ''' The camera name that videodevsetzen tries to select, compared without regard to case. The
    ''' /Video= value replaces it.
    ''' </summary>
    Private _Videoquelle As String = "L-CAM HD SHOT"
    ''' <summary>
    ''' Set from the text after /VideoMax=, and only the exact text True gives True.
    ''' </summary>
    Private _Videogroessemaximieren As Boolean = True
    ''' <summary>
    ''' Chooses both the file extension and the encoder in _captSave. It is matched after
    ''' upper-casing against JPG and TIF, and any other value falls back to JPEG.
    ''' </summary>
    Private _BildTyp As String = "JPG"
    ''' <summary>
    ''' Set from the text after /Strobo=. When True, _CheckStartStrobo creates the light control.
    ''' </summary>
    Private _USBStroboLight As Boolean = False
    ''' <summary>
    ''' Exists only when _USBStroboLight is True. The light buttons that use it become visible only
    ''' from its device-change event.
    ''' </summary>
    Private _ucoStrobo As UcoStrobo

    Private isMouseonDeleteButton As Boolean = False
    ''' <summary>
    ''' The tick played on each trigger. triggerButton_Click catches any exception from Play, such
    ''' as a missing file.
    ''' </summary>
    Private simpleSound As New System.Media.SoundPlayer(Application.StartupPath & "\tick.wav")

    ''' <summary>
    ''' True while a delete confirmation is open, so AnzeigeBildvorschauGrossausblenden leaves the
    ''' large preview visible behind the dialog.
    ''' </summary>
    Private _viewmsgbox As Boolean = False
    ''' <summary>
    ''' Counts Timer1 ticks and is reset to 0 whenever the pointer enters a preview box or the large
    ''' preview is hidden.
    ''' </summary>
    Private PictureTimer As Long
    ''' <summary>
    ''' True while the pointer is over PB_Delete. The preview MouseLeave handlers then keep the
    ''' large preview open, so the icon stays usable.
    ''' </summary>
    Private IsMouseonDeleteIcon As Boolean = False


    ''' <summary>
    ''' InitializeComponent creates the designer controls, which Load needs before it touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only M and Enter do anything: they take a snapshot the same way as the trigger button. F2,
    ''' F3 and 1 are caught and ignored.
    ''' </summary>
    Private Sub frmUVCVideo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F2 'F2
                Exit Sub
            Case Keys.F3 'F3
                Exit Sub

            Case Keys.D1 ' 1

                Exit Sub
            Case Keys.M, Keys.Enter

                triggerButton_Click(sender, e)
                Exit Sub
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Runs under On Error Resume Next, so a failing statement is skipped and loading goes on. The
    ''' order is command line, settings, window position, camera selection, layout, language,
    ''' control states, light settings, light control, folder and white balance button.
    ''' </summary>
    Private Sub frmUVCVideo_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next


        Dim i As Int32 = 0, j As Int32 = 0

        ' Shows the raw command line so the parsed values can be checked against it. It is written
        ' again after parsing.
        txtCommand.Text = Microsoft.VisualBasic.Command.ToString

        'c:\Temp\UVCTEST\   /VideoMax="True" /Strobo="True" /Video="L-CAM HD SHOT"
        '0....................20..................37

        '/VideoMax
        j = 0
        ' Fixed offsets assume the switches come in the order /VideoMax=, /Strobo=, /Video=. The
        ' path is the first argument and stops one separator character before "/VideoMax=". A
        ' missing switch makes Substring throw; On Error Resume Next skips that statement and
        ' later steps still run.
        i = InStr(Microsoft.VisualBasic.Command, "/VideoMax=") - 2
        ' With the command c:\Temp\UVCTEST\ /VideoMax=True /Strobo=True /Video=Cam, InStr finds
        ' /VideoMax= at 18, so i is 16 and the path is the first 16 characters, c:\Temp\UVCTEST\.
        _Datenpfad_aktuell = Microsoft.VisualBasic.Command.Substring(j, i)
        ' j lands on the first character after "/VideoMax=": InStr is 1-based and the switch is 10
        ' characters long, so j = (p - 2) + 11 = p + 9.
        j = i + 11
        ' The /VideoMax= value runs from j up to the separator before /Strobo=. In the example i
        ' becomes 31 and Substring(27, 4) gives True.
        i = InStr(Microsoft.VisualBasic.Command, "/Strobo=") - 2
        ' The comparison is exact, so other text, including a different letter case, gives False.
        If Microsoft.VisualBasic.Command.Substring(j, (i - j)) = "True" Then
            _Videogroessemaximieren = True
        Else
            _Videogroessemaximieren = False
        End If

        '/Video=
        j = i + 9
        ' j = i + 9 skips the separator and the eight characters of /Strobo=. In the example j is
        ' 40, i becomes 44 and Substring(40, 4) gives True.
        i = InStr(Microsoft.VisualBasic.Command, "/Video=") - 2
        ' The text after /Strobo= decides whether the light control is created, with the same
        ' exact comparison as above.
        If Microsoft.VisualBasic.Command.Substring(j, (i - j)) = "True" Then
            _USBStroboLight = True
        Else
            _USBStroboLight = False
        End If

        ' Skips the separator and the seven characters of /Video=. The camera name is everything
        ' to the end of the line, so it may contain spaces. In the example j = 52 gives Cam.
        j = i + 8
        _Videoquelle = Microsoft.VisualBasic.Command.Substring(j)

        txtCommand.Text = Microsoft.VisualBasic.Command.ToString

        Call _CheckLokalSettingsfile()
        Dim tmpLeft As Integer
        Dim _tmpTop As Integer

        tmpLeft = Me.Left
        ' The saved position is applied and the window is maximized right afterwards, so the
        ' position takes effect as the restore position.
        tmpLeft = _ConfigIniItemlesen("Pos_Main_Left", False) : Me.Left = tmpLeft


        _tmpTop = Me.Top : _tmpTop = _ConfigIniItemlesen("Pos_Main_Top", False) : Me.Top = _tmpTop
        Me.WindowState = FormWindowState.Maximized


        ' CreateCaptureControle docks Panel2 first. _StartupDevice then fills devicesCombo and
        ' selects an entry, whose change handler builds videoDevice and the capability arrays.
        ' EnableConnectionControls needs those arrays.
        Call CreateCaptureControle()
        Call _StartupDevice()
        Call _StartupSetLayout()
        Call _Startup_Sprache()

        ' True puts the form in the disconnected state: selection controls on, disconnect and
        ' trigger off, snapshot button hidden. connectButton_Click later switches this over.
        Call EnableConnectionControls(True)


        Dim tmpReadWrite As Boolean
        Dim tmpPosStrobo_Name As String

        '******  Strobo-Konfiguration
        _Strobo.Strobo_KonfigAutoMan = 1
        ' These defaults are set before _Strobo_ini_Laden runs. Strobo_KonfigStrom is the level
        ' passed to _SetLightValue and _SetStroboValue. The two Autostart texts are matched
        ' without regard to case in _ucoStrobo_USBLIGHTDeviceChange, and No Light matches neither
        ' case there.
        _Strobo.Strobo_KonfigStrom = 100
        _Strobo.Strobo_KonfigManFrequenz = 80

        _Strobo.Strobo_KonfigModus = 2
        _Strobo.Strobo_KonfigFreezePos = 0
        _Strobo.Strobo_KonfigSchaerfe = 7
        _Strobo.Strobo_KonfigMinVerz = 1
        _Strobo.Strobo_KonfigMaxVerz = 10
        _Strobo.Strobo_KonfigVerz = 8
        _Strobo.Strobo_AutostartLiveBild = "No Light"
        _Strobo.Strobo_AutostartVideo = "No Light"

        Call _Strobo_ini_Laden()

        ' Status labels: 1 shows the target folder, 2 the save result, 3 the arrival of a
        ' snapshot, 4 the hand-over to the UI thread, and 5 the handling of a snapshot.
        _sbmain.Visible = False
        ToolStripStatusLabel1.Text = _Datenpfad_aktuell
        ToolStripStatusLabel2.Text = ""
        ToolStripStatusLabel3.Text = ""
        ToolStripStatusLabel4.Text = ""
        ToolStripStatusLabel5.Text = ""

        ' Runs after the light settings are in place, because the device-change handler it wires
        ' up reads Strobo_AutostartLiveBild.
        Call _CheckStartStrobo()


        ' Directory is the folder part of the path, so with the trailing backslash the whole
        ' target folder is created when it is missing. Create also builds any missing parent
        ' folders.
        Dim dup As New FileInfo(_Datenpfad_aktuell)
        Dim _Directory As System.IO.DirectoryInfo

        If Not (dup.Directory.Exists) Then
            dup.Directory.Create()
        End If

        '******  Video Whiteb

        Dim _tmpVideoWhiteB As Boolean = False

        ' The VideoWhiteB setting decides whether btnWBAuto is shown.
        _tmpVideoWhiteB = _ConfigIniItemlesen("VideoWhiteB", False)
        ' Sprache_lesen is called before each use of _BELLATIA_Sprache, and the Text, Title or
        ' Tooltip for that key is read right after it.
        Sprache_lesen("VideoView_btnWhiteB")
        btnWBAuto.ToolTipText = _BELLATIA_Sprache.Tooltip & " "

        btnWBAuto.Visible = _tmpVideoWhiteB
        ' Timer1 fires every 100 ms, and its only work is advancing PictureTimer.
        Timer1.Interval = 100
        Timer1.Enabled = True
        Timer1.Start()

        Exit Sub

    End Sub


    ''' <summary>
    ''' Both light buttons start hidden in either branch. With the light option on, the control is
    ''' created at the top of the form, kept hidden, given its three event handlers and then
    ''' started. The buttons appear only when _USBLIGHTDeviceChange reports a device.
    ''' </summary>
    Private Sub _CheckStartStrobo()

        If _USBStroboLight Then
            btnUsbLightLight.Visible = False
            btnUsbLightStrobo.Visible = False
            _ucoStrobo = New UcoStrobo
            _ucoStrobo.Height = 30
            Me.Controls.Add(_ucoStrobo)
            _ucoStrobo.Top = 0
            _ucoStrobo.Left = 250
            _ucoStrobo.Height = 30
            _ucoStrobo.BringToFront()
            _ucoStrobo.BackColor = System.Drawing.Color.WhiteSmoke

            _ucoStrobo._IsLightBtnOn = False
            _ucoStrobo._IsStroboBtnOn = False

            _ucoStrobo.Visible = False
            _ucoStrobo.Refresh()
            ' The handlers are attached before _StartStrobo, so any event raised while it starts
            ' reaches them.
            AddHandler _ucoStrobo._USBLIGHTDeviceChange, AddressOf _ucoStrobo_USBLIGHTDeviceChange
            AddHandler _ucoStrobo._USBLIGHTFrequenzChange, AddressOf _ucoStrobo_USBLIGHTFrequenzChange
            AddHandler _ucoStrobo._USBLIGHTUpdateInfo, AddressOf _ucoStrobo_USBLIGHTUpdateInfo
            _ucoStrobo._StartStrobo()
        Else
            btnUsbLightLight.Visible = False
            btnUsbLightStrobo.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Stops the light control, if one was created, before disconnecting the camera. Disconnect
    ''' blocks until the video thread has ended.
    ''' </summary>
    Private Sub frmUVCVideo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If Not IsNothing(_ucoStrobo) Then _ucoStrobo._StopStrobo()
        Disconnect()

    End Sub

    ''' <summary>
    ''' Called by the light control. A non-empty DevSernr shows both light buttons in the close
    ''' button's color. An empty one hides them and copies the two flags into the control's button
    ''' states. In both cases the flags enable the buttons, and if either flag is False the panel is
    ''' hidden. Last, the live-picture autostart setting turns on continuous light or stroboscopy
    ''' when the matching flag allows it.
    ''' </summary>
    Private Sub _ucoStrobo_USBLIGHTDeviceChange(islightOK As Boolean, isstrobook As Boolean, ByVal DevSernr As String)


        If Not DevSernr = "" Then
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
        If (Not islightOK) Or (Not isstrobook) Then _ucoStrobo.Visible = False


        ' Matched in lower case, so the setting's capitalization does not matter. Both checks can
        ' match only different texts, so at most one mode starts.
        If _Strobo.Strobo_AutostartLiveBild.ToLower = "continuous light" And islightOK Then
            UsbLightLight()
        End If
        If _Strobo.Strobo_AutostartLiveBild.ToLower = "stroboscopy light" And isstrobook Then
            UsbLightStrobo()
        End If


    End Sub

    Private Sub _ucoStrobo_USBLIGHTFrequenzChange(_Value As String, _Sleep As Integer)

        _SetVideoProcesserValue(_Value)
    End Sub

    ''' <summary>
    ''' Only the text UPDATE, in any case, shows the update label and asks the user. Yes starts the
    ''' update through the control, and No leaves the label shown. Any other text hides the label.
    ''' </summary>
    Private Sub _ucoStrobo_USBLIGHTUpdateInfo(_Value As String)

        If _Value.ToUpper = "UPDATE" Then
            lblUsbLightUpdateInfo.Visible = True
            Call Sprache_lesen("Strobo_UpdateQuestion")
            If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
                _ucoStrobo._StartUpdateStrobo()
            End If

        Else
            lblUsbLightUpdateInfo.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Toggles continuous light, using the control's _IsLightBtnOn as the state. Turning off hides
    ''' the panel, clears the flag, switches the light off and sets level 0. Turning on sets the
    ''' flag, switches on, widens the panel to 280, shows it and sets the level to
    ''' Strobo_KonfigStrom.
    ''' </summary>
    Public Sub UsbLightLight()
        If _ucoStrobo._IsLightBtnOn Then
            _ucoStrobo.Visible = False
            _ucoStrobo._IsLightBtnOn = False
            _ucoStrobo._SetLightOnOff(False)
            _ucoStrobo._SetLightValue(0)
        Else
            _ucoStrobo._IsLightBtnOn = True
            _ucoStrobo._SetLightOnOff(True)
            _ucoStrobo.Width = 280
            Call frmUVCVideo_SizeChanged(Nothing, Nothing)

            _ucoStrobo.Visible = True

            _ucoStrobo._SetLightValue(_Strobo.Strobo_KonfigStrom)
        End If
    End Sub

    ''' <summary>
    ''' Toggles stroboscopy on _IsStroboBtnOn. Turning off hides the panel, stops the strobe at
    ''' level 0, passes an empty value to _SetVideoProcesserValue and also clears _IsLightBtnOn.
    ''' Turning on widens the panel to 807, shows it and starts the strobe at Strobo_KonfigStrom.
    ''' </summary>
    Public Sub UsbLightStrobo()
        If _ucoStrobo._IsStroboBtnOn Then
            _ucoStrobo.Visible = False
            _ucoStrobo._IsStroboBtnOn = False
            _ucoStrobo._SetStroboValue(False, 0)
            _SetVideoProcesserValue("")
            _ucoStrobo._IsLightBtnOn = False
        Else
            _ucoStrobo._IsStroboBtnOn = True
            _ucoStrobo.Width = 807
            Call frmUVCVideo_SizeChanged(Nothing, Nothing)
            _ucoStrobo.Visible = True
            _ucoStrobo._SetStroboValue(True, _Strobo.Strobo_KonfigStrom)
        End If
    End Sub

    Public Sub _SetVideoProcesserValue(ByVal Wert As String)


    End Sub


    ' Enable/disable controls related to connection
    Private Sub EnableConnectionControls(enable As Boolean)
        ' enable True means disconnected, when the device and resolution choices can change. False
        ' means connected, when only disconnect and trigger are usable.
        devicesCombo.Enabled = enable
        videoResolutionsCombo.Enabled = enable
        snapshotResolutionsCombo.Enabled = enable
        connectButton.Enabled = enable
        disconnectButton.Enabled = Not enable
        ' And evaluates both sides, so snapshotCapabilities.Length is read even while enabling,
        ' and the array must not be Nothing here. The trigger needs both a connection and at least
        ' one snapshot size.
        triggerButton.Enabled = (Not enable) And (snapshotCapabilities.Length <> 0)

        ' The large snapshot button is visible only while connected.
        btn_Bildaufnahme.Visible = Not enable

    End Sub

    ' On new video device selected
    Private Sub devicesCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles devicesCombo.SelectedIndexChanged
        ' devicesCombo's entries were added in videoDevices order, so SelectedIndex picks the
        ' matching filter. The player keeps its previous source until the next connect.
        If videoDevices.Count > 0 Then
            videoDevice = New VideoCaptureDevice(videoDevices(devicesCombo.SelectedIndex).MonikerString)
            Call EnumeratedSupportedFrameSizes(videoDevice)
        Else
            ' With no devices both arrays become empty rather than Nothing, so later Length checks
            ' see zero.
            videoCapabilities = New VideoCapabilities() {}
            snapshotCapabilities = New VideoCapabilities() {}
        End If
    End Sub

    ' Enumerate supported frame sizes of the video device
    Private Sub EnumeratedSupportedFrameSizes(videoDevice As VideoCaptureDevice)
        ' Lists each capability as "W x H" in array order, so a combo index equals an array index
        ' in connectButton_Click. It adds Not supported when a list is empty, selects the largest
        ' video size and then the first snapshot size. An exception only restores the cursor and
        ' leaves the combos as far as they were filled.
        Me.Cursor = Cursors.WaitCursor
        videoResolutionsCombo.Items.Clear()
        snapshotResolutionsCombo.Items.Clear()

        Try

            ' Reading these properties queries the device, which can take a while, so the wait
            ' cursor is on.
            videoCapabilities = videoDevice.VideoCapabilities
            snapshotCapabilities = videoDevice.SnapshotCapabilities

            For Each capabilty As VideoCapabilities In videoCapabilities
                videoResolutionsCombo.Items.Add(String.Format("{0} x {1}", capabilty.FrameSize.Width, capabilty.FrameSize.Height))
            Next
            For Each capabilty As VideoCapabilities In snapshotCapabilities
                snapshotResolutionsCombo.Items.Add(String.Format("{0} x {1}", capabilty.FrameSize.Width, capabilty.FrameSize.Height))
            Next

            If videoCapabilities.Length = 0 Then
                videoResolutionsCombo.Items.Add("Not supported")
            End If
            If snapshotCapabilities.Length = 0 Then
                snapshotResolutionsCombo.Items.Add("Not supported")
            End If

            Dim maxvid As Int64 = 0
            Dim Vid As Int64
            Dim InstrWert As Int32

            ' Picks the entry with the largest width plus height, keeping the first one on ties.
            ' For "1280 x 720" InStr finds x at 6, Substring(0, 4) is 1280 and Substring(7) is
            ' 720, so Vid is 2000 and beats "640 x 480" with 1120. For Not supported InStr returns
            ' 0, Substring throws and the Catch ends the method.
            For i As Int32 = 1 To videoResolutionsCombo.Items.Count
                InstrWert = InStr(videoResolutionsCombo.Items(i - 1).ToString, "x")
                Vid = CLng(videoResolutionsCombo.Items(i - 1).ToString.Substring(0, InstrWert - 2)) + CLng(videoResolutionsCombo.Items(i - 1).ToString.Substring(InstrWert + 1))
                If Vid > maxvid Then
                    maxvid = Vid
                    videoResolutionsCombo.SelectedIndex = i - 1
                End If
            Next

            ' Index 0 always exists at this point: the first snapshot size or Not supported.
            snapshotResolutionsCombo.SelectedIndex = 0

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' On "Connect" button clicked
    Private Sub connectButton_Click(sender As Object, e As EventArgs) Handles connectButton.Click
        ' Applies the selected resolutions and hooks snapshots when the device offers them. It
        ' then switches the controls to connected, starts the player and re-applies the size mode.
        ' Without a device nothing happens, and any exception appears in a message box. Shown
        ' calls this for the automatic connect.
        Try


            If Not IsNothing(videoDevice) Then

                ' get resolution to set

                If Not IsNothing(videoCapabilities) And (Not (videoCapabilities.Length = 0)) Then
                    videoDevice.VideoResolution = videoCapabilities(videoResolutionsCombo.SelectedIndex)
                    tmpVideoGroesseRelation = 1
                    ' For example, 1280 / 720 gives about 1.78.
                    tmpVideoGroesseRelation = videoDevice.VideoResolution.FrameSize.Width / videoDevice.VideoResolution.FrameSize.Height
                End If

                ' Snapshot support makes the device provide snapshots and adds the SnapshotFrame
                ' handler. Disconnect removes that handler under the same ProvideSnapshots
                ' condition.
                If Not IsNothing(snapshotCapabilities) And (Not (snapshotCapabilities.Length = 0)) Then
                    videoDevice.VideoResolution = videoCapabilities(videoResolutionsCombo.SelectedIndex)
                    videoDevice.ProvideSnapshots = True
                    videoDevice.SnapshotResolution = snapshotCapabilities(snapshotResolutionsCombo.SelectedIndex)
                    AddHandler videoDevice.SnapshotFrame, AddressOf videoDevice_SnapshotFrame
                End If

                ' The controls switch before Start, so the selection combos are locked while the
                ' source runs.
                EnableConnectionControls(False)

                ' start video source
                videoSourcePlayer.VideoSource = videoDevice
                videoSourcePlayer.Start()
                videoSourcePlayer.BringToFront()
                ' Re-applies the current size mode so the maximized layout uses the ratio of the
                ' new resolution.
                Call VideoGroesse(tmpVideogroessemaximieren)

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' Disconnect from the video source
    Private Sub Disconnect()
        Dim Wert As String
        ' Nothing happens when no source is set. Otherwise the player is told to stop, and
        ' WaitForStop blocks until it has. Only then is the source cleared, the snapshot handler
        ' removed and the controls returned to the disconnected state.
        If (Not IsNothing(videoSourcePlayer.VideoSource)) Then
            ' stop current video source
            videoSourcePlayer.SignalToStop()

            videoSourcePlayer.WaitForStop()
            videoSourcePlayer.VideoSource = Nothing

            ' remove event handlers
            If videoDevice.ProvideSnapshots Then RemoveHandler videoDevice.SnapshotFrame, AddressOf videoDevice_SnapshotFrame



            EnableConnectionControls(True)

        End If
    End Sub

    ' On "Trigger" button clicked
    Private Sub triggerButton_Click(sender As Object, e As EventArgs) Handles triggerButton.Click
        ' Works only when snapshots are enabled. SimulateTrigger requests a still picture, which
        ' arrives later through SnapshotFrame, while the tick plays right away.
        If (Not IsNothing(videoDevice)) AndAlso videoDevice.ProvideSnapshots Then
            videoDevice.SimulateTrigger()
            Try
                simpleSound.Play()
            Catch ex As Exception

            End Try

        End If

    End Sub

    ' Snapshot of the frame is available now
    Private Sub videoDevice_SnapshotFrame(sender As Object, EventArgs As NewFrameEventArgs)
        ' This handler runs on the capture thread, so the label update is posted to the UI thread.
        ' Cloning gives ShowSnapshot a bitmap of its own, separate from the frame the video source
        ' passes in.
        Me.BeginInvoke(New Action(Sub() ToolStripStatusLabel3.Text = "videoDevice_SnapshotFrame: " & Now()))
        ShowSnapshot(CType(EventArgs.Frame.Clone(), Bitmap))
    End Sub

    ' Save or show the snapshot
    Private Sub ShowSnapshot(snapshot As Bitmap)
        ' show new snapshot
        If Me.InvokeRequired Then
            ' BeginInvoke leaves the capture thread free, so a disconnect that waits for it on the
            ' UI thread does not wait for this save as well. The call returns here and skips the
            ' Else branch.
            Me.BeginInvoke(New Action(Of Bitmap)(AddressOf ShowSnapshot), snapshot)
            Me.BeginInvoke(New Action(Sub() ToolStripStatusLabel4.Text = "Invoke(Sub() ShowSnapshot: " & Now()))
        Else
            ' On the UI thread the checkboxes decide. With save on, the bitmap is saved, disposed,
            ' and the preview loads the file. Otherwise the bitmap goes into the preview, or is
            ' disposed when neither box is checked.
            ToolStripStatusLabel5.Text = "ShowSnapshot: " & Now()
            If chk_ImageSave.Checked Then
                Call _captSave(snapshot)
            Else
                ' A bitmap shown here has no file path in its Tag, so deleting it removes no file.
                If chk_ImageShow.Checked Then Call CapturedImagesShowBitmap(snapshot) Else snapshot.Dispose()
            End If

        End If


    End Sub

    ' New frame is received by the player (UI is clonned here)
    Private Sub videoDevice_NewFrame(sender As Object, EventArgs As NewFrameEventArgs)

    End Sub

    ''' <summary>
    ''' Left-pads tmptext with zeros to anzstellen characters, and text of that length or longer
    ''' comes back unchanged. For example fill0("7", 2) gives 07, and fill0("123", 2) stays 123.
    ''' </summary>
    Public Function fill0(ByVal tmptext As String, ByVal anzstellen As Integer) As String
        On Error Resume Next
        fill0 = tmptext


        If Len(tmptext) >= anzstellen Then Exit Function


        While Len(fill0) < anzstellen
            fill0 = "0" & fill0
        End While


    End Function

    ' On "Disconnect" button clicked
    Private Sub disconnectButton_Click(sender As Object, e As EventArgs) Handles disconnectButton.Click
        Disconnect()
    End Sub

    ''' <summary>
    ''' Panel1, whose width also sizes the preview boxes, is hidden when _VideoSeq_aufnahme is set.
    ''' Panel2 fills the form as the video area.
    ''' </summary>
    Private Sub CreateCaptureControle()
        On Error Resume Next
        'Set values for capturecontrol

        If _VideoSeq_aufnahme Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True

        End If

        Panel2.Dock = DockStyle.Fill

        Panel2.BackColor = Color.DarkGray

    End Sub

    ''' <summary>
    ''' Selects the camera, then copies the size flag into the working field that _StartupSetLayout
    ''' and connect read.
    ''' </summary>
    Private Sub _StartupDevice()
        On Error Resume Next
        Call videodevsetzen(_Videoquelle)
        tmpVideogroessemaximieren = _Videogroessemaximieren
    End Sub

    ''' <summary>
    ''' Lists every DirectShow video input in devicesCombo in enumeration order and checks whether
    ''' _Videoquelle is among them. If it is, the last matching index is selected, otherwise the
    ''' first entry. Either selection raises SelectedIndexChanged, which builds videoDevice.
    ''' </summary>
    Private Sub videodevsetzen(Optional VideodevName As String = "")
        On Error Resume Next
        Dim tmpwert As Int32
        Dim WertgefundenBoolean As Boolean = False
        Dim Kamera As String = ""



        ' enumerate video devices
        videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)

        If ((videoDevices.Count <> 0)) Then
            ' add all devices to combo
            For Each device As FilterInfo In videoDevices
                devicesCombo.Items.Add(device.Name)

                ' Names are compared in lower case, so letter case in /Video= does not matter.
                If device.Name.ToLower = _Videoquelle.ToLower Then
                    WertgefundenBoolean = True

                End If
            Next
        Else
            ' With no devices this placeholder becomes entry 0 and is selected below. The change
            ' handler then sees a count of 0 and sets empty capability arrays.
            devicesCombo.Items.Add("No DirectShow devices found")
        End If

        If WertgefundenBoolean Then

            For tmpwert = 1 To devicesCombo.Items.Count

                If devicesCombo.Items(tmpwert - 1).ToString.ToLower = _Videoquelle.ToLower Then
                    devicesCombo.SelectedIndex = tmpwert - 1
                End If

            Next

            devicesCombo.SelectedItem = _Videoquelle

        Else
            devicesCombo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Only the button for the other size mode is shown. AutoSizeControl True lets the player take
    ''' its size from the video frames.
    ''' </summary>
    Private Sub _StartupSetLayout()

        Me.BackColor = Color.DarkGray

        If tmpVideogroessemaximieren Then
            btn_Videogross.Visible = False
            btn_Videoklein.Visible = True
        Else
            btn_Videogross.Visible = True
            btn_Videoklein.Visible = False
        End If

        videoSourcePlayer.AutoSizeControl = True


        btn_Bildaufnahme.Visible = False

    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which stops the light and the camera.
    ''' </summary>
    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Takes the same path as the trigger button and the M and Enter keys.
    ''' </summary>
    Private Sub btn_Bildaufnahme_Click(sender As Object, e As EventArgs) Handles btn_Bildaufnahme.Click
        triggerButton_Click(sender, e)
    End Sub

    Private Sub btn_Videogross_Click(sender As Object, e As EventArgs) Handles btn_Videogross.Click

        Call VideoGroesse(True)
    End Sub
    Private Sub btn_Videoklein_Click(sender As Object, e As EventArgs) Handles btn_Videoklein.Click
        Call VideoGroesse(False)
    End Sub

    ''' <summary>
    ''' When Art is True the player sits at the top left, as tall as Panel2, with its width taken
    ''' from the ratio. When Art is False it is undocked and sizes itself to the frames. In both
    ''' cases the visible button offers the other mode.
    ''' </summary>
    Private Sub VideoGroesse(ByVal Art As Boolean)


        tmpVideogroessemaximieren = Art

        If tmpVideogroessemaximieren Then
            'Video auf Ganzer Screen                ''
            videoSourcePlayer.AutoSizeControl = False
            videoSourcePlayer.Top = 0
            videoSourcePlayer.Left = 0
            videoSourcePlayer.Height = Panel2.Height
            ' For example, a Panel2 height of 720 and a ratio of 1280/720 give a width of 1280.
            ' The Double is rounded when assigned to Width.
            videoSourcePlayer.Width = Panel2.Height * tmpVideoGroesseRelation
            btn_Videogross.Visible = False
            btn_Videoklein.Visible = True
            ' For example, a form 1920 wide and a Panel1 height of 1000 give (1920 - 1330) * 0.75
            ' = 442.5. Banker's rounding on assignment turns that into 442.
            Panel1.Width = ((Me.Width - (Panel1.Height * (1.33))) * (0.75))

        Else
            'Video Grössenmässig Originalgetreu und bestmöglich             ''
            videoSourcePlayer.Dock = DockStyle.None
            btn_Videogross.Visible = True
            btn_Videoklein.Visible = False

            videoSourcePlayer.AutoSizeControl = True

            ' A quarter of the form width, for example 480 for a form 1920 wide.
            Panel1.Width = Me.Width * (0.25)

        End If

    End Sub

    ''' <summary>
    ''' Saves the bitmap as JPEG with default settings under the name YYYYMMDD-hhmmss.jpg in the
    ''' target folder, then disposes it. Unlike _captSave it does no name-collision check and no
    ''' error suppression.
    ''' </summary>
    Private Sub saveImage(ByVal _Bitmap As Bitmap)

        Dim tmpDateiname As String = ""
        Dim tmpDateinameMirPfad As String

        ' Each part is zero-padded. For example, hour 9, minute 5 and second 7 give 090507 after
        ' the dash.
        tmpDateiname &= fill0(Now.Year.ToString, 4)
        tmpDateiname &= fill0(Now.Month.ToString, 2)
        tmpDateiname &= fill0(Now.Day.ToString, 2)

        tmpDateiname &= "-"

        tmpDateiname &= fill0(Now.Hour.ToString, 2)
        tmpDateiname &= fill0(Now.Minute.ToString, 2)
        tmpDateiname &= fill0(Now.Second.ToString, 2)

        tmpDateiname &= ".jpg"
        tmpDateinameMirPfad = _Datenpfad_aktuell & tmpDateiname.ToString

        With _Bitmap

            .Save(tmpDateinameMirPfad, ImageFormat.Jpeg)
            .Dispose()

        End With

        ToolStripStatusLabel2.Text = Now()

    End Sub

    ''' <summary>
    ''' Builds a unique timestamp file name with the extension for _BildTyp and saves with the
    ''' matching encoder at quality 100. It then disposes the bitmap, reports to the status bar and
    ''' pushes the file into the previews. Under On Error Resume Next, Err is cleared just before
    ''' Save, so only save or dispose errors stop it before the preview update.
    ''' </summary>
    Public Sub _captSave(ByVal _Bitmap As Bitmap)
        On Error Resume Next
        Dim myEncoderParameters As EncoderParameters
        Dim tmpDateiname As String = ""
        Dim tmpDateinameMirPfad As String
        Dim tmpDateinameOhnePfad As String
        Dim myImageformat As ImageFormat
        Dim myBitmap As Bitmap
        Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
        Dim myEncoderParameter As System.Drawing.Imaging.EncoderParameter
        Dim _BildTypWeitergabe As String = ""

        ' The name has the form YYYYMMDD-hhmmss.
        tmpDateiname &= fill0(Now.Year.ToString, 4)
        tmpDateiname &= fill0(Now.Month.ToString, 2)
        tmpDateiname &= fill0(Now.Day.ToString, 2)

        tmpDateiname &= "-"

        tmpDateiname &= fill0(Now.Hour.ToString, 2)
        tmpDateiname &= fill0(Now.Minute.ToString, 2)
        tmpDateiname &= fill0(Now.Second.ToString, 2)

        Select Case UCase(_BildTyp)

            Case Is = "JPG"
                tmpDateiname &= ".jpg"

            Case Is = "TIF"
                tmpDateiname &= ".tif"

            Case Else
                tmpDateiname &= ".jpg"
        End Select

        tmpDateinameOhnePfad = tmpDateiname
        ' A second snapshot in the same second gets "_2", "_3" and so on before the extension
        ' instead of overwriting the first.
        Dim _Nr As Integer = 1
        While IO.File.Exists(_Datenpfad_aktuell & tmpDateinameOhnePfad)
            _Nr += 1
            tmpDateinameOhnePfad = IO.Path.GetFileNameWithoutExtension(tmpDateiname) & "_" & _Nr & IO.Path.GetExtension(tmpDateiname)
        End While
        tmpDateinameMirPfad = _Datenpfad_aktuell & tmpDateinameOhnePfad.ToString
        ' myBitmap is the argument itself, so the caller's bitmap is disposed below and must not
        ' be used afterwards.
        myBitmap = _Bitmap

        Select Case UCase(_BildTyp)

            Case Is = "JPG"
                _BildTypWeitergabe = "JPG"
                myImageformat = ImageFormat.Jpeg
                myImageCodecInfo = GetEncoderInfo("image/jpeg")
            Case Is = "TIF"
                _BildTypWeitergabe = "TIF"
                myImageformat = ImageFormat.Tiff
                myImageCodecInfo = GetEncoderInfo("image/tiff")
            Case Else
                myImageformat = ImageFormat.Jpeg
                myImageCodecInfo = GetEncoderInfo("image/jpeg")
        End Select

        ' Create an EncoderParameters object.
        ' An EncoderParameters object has an array of EncoderParameter 
        ' objects. In this case, there is only one 
        ' EncoderParameter object in the array.
        myEncoderParameter = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 100L)
        myEncoderParameters = New EncoderParameters(1)
        myEncoderParameters.Param(0) = myEncoderParameter
        Err.Clear()
        myBitmap.Save(tmpDateinameMirPfad, myImageCodecInfo, myEncoderParameters)
        myBitmap.Dispose()
        ' On failure the status shows the error text and the previews stay unchanged.
        If Err.Number <> 0 Then
            ToolStripStatusLabel2.Text = Err.Description
            Exit Sub
        End If

        ToolStripStatusLabel2.Text = "Bild: " & Now()

        ' The preview loads the saved file, so its Tag carries the path that the delete handlers
        ' use.
        Call CapturedImagesShow(tmpDateinameMirPfad)

    End Sub

    ''' <summary>
    ''' Returns the first installed GDI+ encoder whose MIME type matches exactly, or Nothing when
    ''' there is none. image/jpeg and image/tiff are among the built-in encoders.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function ' GetEncoderInfo

    ''' <summary>
    ''' Moves each image one box down, starting with 11 into 12, so every source is copied before it
    ''' is overwritten. The image that was in box 12 drops out. Box 1 then loads the file. Errors
    ''' are skipped.
    ''' </summary>
    Private Sub CapturedImagesShow(ByVal Filename As String)
        On Error Resume Next

        Preview_Box_12.Image = Nothing
        Preview_Box_12.Image = Preview_Box_11.Image
        Preview_Box_11.Image = Nothing
        Preview_Box_11.Image = Preview_Box_10.Image
        Preview_Box_10.Image = Nothing
        Preview_Box_10.Image = Preview_Box_9.Image
        Preview_Box_9.Image = Nothing
        Preview_Box_9.Image = Preview_Box_8.Image
        Preview_Box_8.Image = Nothing
        Preview_Box_8.Image = Preview_Box_7.Image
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

        ' The path is stored on the Image, not on the PictureBox, so it travels with the image
        ' when later shifts move it between boxes.
        Preview_Box_1.Load(Filename)
        Preview_Box_1.Image.Tag = Filename
    End Sub

    ''' <summary>
    ''' Does the same shift as CapturedImagesShow, but box 1 receives the bitmap object itself, with
    ''' no file path in its Tag. It runs without error suppression.
    ''' </summary>
    Private Sub CapturedImagesShowBitmap(ByVal BMP As Drawing.Bitmap)


        Preview_Box_12.Image = Nothing
        Preview_Box_12.Image = Preview_Box_11.Image
        Preview_Box_11.Image = Nothing
        Preview_Box_11.Image = Preview_Box_10.Image
        Preview_Box_10.Image = Nothing
        Preview_Box_10.Image = Preview_Box_9.Image
        Preview_Box_9.Image = Nothing
        Preview_Box_9.Image = Preview_Box_8.Image
        Preview_Box_8.Image = Nothing
        Preview_Box_8.Image = Preview_Box_7.Image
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

        Preview_Box_1.Image = BMP

    End Sub


    ''' <summary>
    ''' Closes the gap after box Deleteindex was cleared. Each later image moves up one box, working
    ''' downward so every source is still intact when copied, and box 12 ends empty. Index 12 only
    ''' clears box 12, and an index outside 1 to 12 matches no case and changes nothing.
    ''' </summary>
    Private Sub CapturedImagesShow_afterDelete(ByVal Deleteindex As Int32)
        On Error Resume Next

        Select Case Deleteindex
            Case Is = 1
                Preview_Box_1.Image = Nothing
                Preview_Box_1.Image = Preview_Box_2.Image
                Preview_Box_2.Image = Nothing
                Preview_Box_2.Image = Preview_Box_3.Image
                Preview_Box_3.Image = Nothing
                Preview_Box_3.Image = Preview_Box_4.Image
                Preview_Box_4.Image = Nothing
                Preview_Box_4.Image = Preview_Box_5.Image
                Preview_Box_5.Image = Nothing
                Preview_Box_5.Image = Preview_Box_6.Image
                Preview_Box_6.Image = Nothing
                Preview_Box_6.Image = Preview_Box_7.Image
                Preview_Box_7.Image = Nothing
                Preview_Box_7.Image = Preview_Box_8.Image
                Preview_Box_8.Image = Nothing
                Preview_Box_8.Image = Preview_Box_9.Image
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 2
                Preview_Box_2.Image = Nothing
                Preview_Box_2.Image = Preview_Box_3.Image
                Preview_Box_3.Image = Nothing
                Preview_Box_3.Image = Preview_Box_4.Image
                Preview_Box_4.Image = Nothing
                Preview_Box_4.Image = Preview_Box_5.Image
                Preview_Box_5.Image = Nothing
                Preview_Box_5.Image = Preview_Box_6.Image
                Preview_Box_6.Image = Nothing
                Preview_Box_6.Image = Preview_Box_7.Image
                Preview_Box_7.Image = Nothing
                Preview_Box_7.Image = Preview_Box_8.Image
                Preview_Box_8.Image = Nothing
                Preview_Box_8.Image = Preview_Box_9.Image
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 3
                Preview_Box_3.Image = Nothing
                Preview_Box_3.Image = Preview_Box_4.Image
                Preview_Box_4.Image = Nothing
                Preview_Box_4.Image = Preview_Box_5.Image
                Preview_Box_5.Image = Nothing
                Preview_Box_5.Image = Preview_Box_6.Image
                Preview_Box_6.Image = Nothing
                Preview_Box_6.Image = Preview_Box_7.Image
                Preview_Box_7.Image = Nothing
                Preview_Box_7.Image = Preview_Box_8.Image
                Preview_Box_8.Image = Nothing
                Preview_Box_8.Image = Preview_Box_9.Image
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 4
                Preview_Box_4.Image = Nothing
                Preview_Box_4.Image = Preview_Box_5.Image
                Preview_Box_5.Image = Nothing
                Preview_Box_5.Image = Preview_Box_6.Image
                Preview_Box_6.Image = Nothing
                Preview_Box_6.Image = Preview_Box_7.Image
                Preview_Box_7.Image = Nothing
                Preview_Box_7.Image = Preview_Box_8.Image
                Preview_Box_8.Image = Nothing
                Preview_Box_8.Image = Preview_Box_9.Image
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 5
                Preview_Box_5.Image = Nothing
                Preview_Box_5.Image = Preview_Box_6.Image
                Preview_Box_6.Image = Nothing
                Preview_Box_6.Image = Preview_Box_7.Image
                Preview_Box_7.Image = Nothing
                Preview_Box_7.Image = Preview_Box_8.Image
                Preview_Box_8.Image = Nothing
                Preview_Box_8.Image = Preview_Box_9.Image
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case 6
                Preview_Box_6.Image = Nothing
                Preview_Box_6.Image = Preview_Box_7.Image
                Preview_Box_7.Image = Nothing
                Preview_Box_7.Image = Preview_Box_8.Image
                Preview_Box_8.Image = Nothing
                Preview_Box_8.Image = Preview_Box_9.Image
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 7
                Preview_Box_7.Image = Nothing
                Preview_Box_7.Image = Preview_Box_8.Image
                Preview_Box_8.Image = Nothing
                Preview_Box_8.Image = Preview_Box_9.Image
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 8
                Preview_Box_8.Image = Nothing
                Preview_Box_8.Image = Preview_Box_9.Image
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 9
                Preview_Box_9.Image = Nothing
                Preview_Box_9.Image = Preview_Box_10.Image
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 10
                Preview_Box_10.Image = Nothing
                Preview_Box_10.Image = Preview_Box_11.Image
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 11
                Preview_Box_11.Image = Nothing
                Preview_Box_11.Image = Preview_Box_12.Image
                Preview_Box_12.Image = Nothing
            Case Is = 12
                Preview_Box_12.Image = Nothing

        End Select


    End Sub
    ''' <summary>
    ''' Shows the player's current size in Label5.
    ''' </summary>
    Private Sub videoSourcePlayer_Resize(sender As Object, e As EventArgs) Handles videoSourcePlayer.Resize
        Label5.Text = ("w:" & videoSourcePlayer.Width & "  h:" & videoSourcePlayer.Height)
    End Sub

    ''' <summary>
    ''' Runs after Load, once the maximized window is displayed, so Me.Width has its final value for
    ''' the preview column.
    ''' </summary>
    Private Sub frmUVCVideo_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Uses the same formula as the maximized layout in VideoGroesse.
        Panel1.Width = (Me.Width - (Panel1.Height * (1.33))) * 0.75

        ' With no camera found videoDevice stays Nothing, and the call does nothing.
        connectButton_Click(sender, e)


    End Sub

    Private Sub Panel1_MouseLeave(sender As Object, e As EventArgs) Handles Panel1.MouseLeave
    End Sub

    Private Sub Panel1_Scroll(sender As Object, e As ScrollEventArgs) Handles Panel1.Scroll
    End Sub

    ''' <summary>
    ''' Stacks the twelve preview boxes as squares whose side is Panel1.Width, each starting where
    ''' the previous one ends. For example, a width of 442 puts box 3 at Top 884 and box 12 at 4862.
    ''' </summary>
    Private Sub Panel1_SizeChanged(sender As Object, e As EventArgs) Handles Panel1.SizeChanged
        On Error Resume Next

        Preview_Box_1.Top = 0
        Preview_Box_1.Width = Panel1.Width
        Preview_Box_1.Height = Panel1.Width
        Preview_Box_2.Top = Preview_Box_1.Top + Preview_Box_1.Height
        Preview_Box_2.Width = Panel1.Width
        Preview_Box_2.Height = Panel1.Width

        Preview_Box_3.Top = Preview_Box_2.Top + Preview_Box_2.Height
        Preview_Box_3.Width = Panel1.Width
        Preview_Box_3.Height = Panel1.Width

        Preview_Box_4.Top = Preview_Box_3.Top + Preview_Box_3.Height
        Preview_Box_4.Width = Panel1.Width
        Preview_Box_4.Height = Panel1.Width

        Preview_Box_5.Top = Preview_Box_4.Top + Preview_Box_4.Height
        Preview_Box_5.Width = Panel1.Width
        Preview_Box_5.Height = Panel1.Width

        Preview_Box_6.Top = Preview_Box_5.Top + Preview_Box_5.Height
        Preview_Box_6.Width = Panel1.Width
        Preview_Box_6.Height = Panel1.Width

        Preview_Box_7.Top = Preview_Box_6.Top + Preview_Box_6.Height
        Preview_Box_7.Width = Panel1.Width
        Preview_Box_7.Height = Panel1.Width

        Preview_Box_8.Top = Preview_Box_7.Top + Preview_Box_7.Height
        Preview_Box_8.Width = Panel1.Width
        Preview_Box_8.Height = Panel1.Width

        Preview_Box_9.Top = Preview_Box_8.Top + Preview_Box_8.Height
        Preview_Box_9.Width = Panel1.Width
        Preview_Box_9.Height = Panel1.Width

        Preview_Box_10.Top = Preview_Box_9.Top + Preview_Box_9.Height
        Preview_Box_10.Width = Panel1.Width
        Preview_Box_10.Height = Panel1.Width

        Preview_Box_11.Top = Preview_Box_10.Top + Preview_Box_10.Height
        Preview_Box_11.Width = Panel1.Width
        Preview_Box_11.Height = Panel1.Width

        Preview_Box_12.Top = Preview_Box_11.Top + Preview_Box_11.Height
        Preview_Box_12.Width = Panel1.Width
        Preview_Box_12.Height = Panel1.Width

    End Sub

    ''' <summary>
    ''' A right click on the close button toggles GroupBox1, and a left click closes the form
    ''' through btn_close_Click.
    ''' </summary>
    Private Sub btn_close_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_close.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            GroupBox1.Visible = Not GroupBox1.Visible
        End If

    End Sub

    ''' <summary>
    ''' Also reached from PB_Delete_Click with PB_Delete as sender, so the empty check reads the
    ''' sender's image through late binding. After Yes the path is taken from the Tag, the box is
    ''' cleared, the file is deleted and the later previews move up. _viewmsgbox keeps the large
    ''' preview open during the dialog.
    ''' </summary>
    Private Sub Preview_Box_1_Click(sender As Object, e As EventArgs) Handles Preview_Box_1.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            ' Only images loaded by CapturedImagesShow carry a path here. For a bitmap shown
            ' directly the Tag is Nothing, and _FileDelete then has no effect.
            tmpFilename = Preview_Box_1.Image.Tag
            Preview_Box_1.Image.Tag = ""

            Preview_Box_1.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(1)
        End If
        _viewmsgbox = False
    End Sub


    ''' <summary>
    ''' Deletes the file at the given path. Under On Error Resume Next an invalid or empty path is
    ''' skipped, and FileInfo.Delete raises no error for a file that does not exist.
    ''' </summary>
    Public Sub _FileDelete(ByVal _Filename As String)

        On Error Resume Next

        Dim ThisDir As New System.IO.FileInfo(_Filename)

        ThisDir.Delete()
        'Clean up for deleting
        ThisDir = Nothing


    End Sub

    ''' <summary>
    ''' Boxes 2 to 12 repeat the box 1 handler, each with its own box and index.
    ''' </summary>
    Private Sub Preview_Box_2_Click(sender As Object, e As EventArgs) Handles Preview_Box_2.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_2.Image.Tag
            Preview_Box_2.Image.Tag = ""

            Preview_Box_2.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(2)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_3_Click(sender As Object, e As EventArgs) Handles Preview_Box_3.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_3.Image.Tag
            Preview_Box_3.Image.Tag = ""

            Preview_Box_3.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(3)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_4_Click(sender As Object, e As EventArgs) Handles Preview_Box_4.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_4.Image.Tag
            Preview_Box_4.Image.Tag = ""

            Preview_Box_4.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(4)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_5_Click(sender As Object, e As EventArgs) Handles Preview_Box_5.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_5.Image.Tag
            Preview_Box_5.Image.Tag = ""

            Preview_Box_5.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(5)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_6_Click(sender As Object, e As EventArgs) Handles Preview_Box_6.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_6.Image.Tag
            Preview_Box_6.Image.Tag = ""

            Preview_Box_6.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(6)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_7_Click(sender As Object, e As EventArgs) Handles Preview_Box_7.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_7.Image.Tag
            Preview_Box_7.Image.Tag = ""

            Preview_Box_7.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(7)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_8_Click(sender As Object, e As EventArgs) Handles Preview_Box_8.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_8.Image.Tag
            Preview_Box_8.Image.Tag = ""

            Preview_Box_8.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(8)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_9_Click(sender As Object, e As EventArgs) Handles Preview_Box_9.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_9.Image.Tag
            Preview_Box_9.Image.Tag = ""

            Preview_Box_9.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(9)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_10_Click(sender As Object, e As EventArgs) Handles Preview_Box_10.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_10.Image.Tag
            Preview_Box_10.Image.Tag = ""

            Preview_Box_10.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(10)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_11_Click(sender As Object, e As EventArgs) Handles Preview_Box_11.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_11.Image.Tag
            Preview_Box_11.Image.Tag = ""

            Preview_Box_11.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(11)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub Preview_Box_12_Click(sender As Object, e As EventArgs) Handles Preview_Box_12.Click
        Dim tmpFilename As String
        If IsNothing(sender.image) Then Exit Sub
        _viewmsgbox = True
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            tmpFilename = Preview_Box_12.Image.Tag
            Preview_Box_12.Image.Tag = ""

            Preview_Box_12.Image = Nothing
            Call _FileDelete(tmpFilename)
            Call CapturedImagesShow_afterDelete(12)
        End If
        _viewmsgbox = False
    End Sub

    Private Sub frmUVCVideo_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        On Error Resume Next

    End Sub

    Private Sub btnUsbLightLight_Click(sender As Object, e As EventArgs) Handles btnUsbLightLight.Click

    End Sub

    ''' <summary>
    ''' A right click opens the light control's configuration through its btnConfig_MouseDown. A
    ''' left click first turns stroboscopy off when it is on, which also clears _IsLightBtnOn, so
    ''' UsbLightLight then switches continuous light on.
    ''' </summary>
    Private Sub btnUsbLightLight_MouseDown(sender As Object, e As MouseEventArgs) Handles btnUsbLightLight.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            _ucoStrobo.Visible = True
            _ucoStrobo.btnConfig_MouseDown(sender, e)
        Else
            If _ucoStrobo._IsStroboBtnOn Then Call UsbLightStrobo()
            Call UsbLightLight()

        End If
    End Sub

    Private Sub btnUsbLightStrobo_Click(sender As Object, e As EventArgs) Handles btnUsbLightStrobo.Click

    End Sub

    ''' <summary>
    ''' A right click opens the configuration and a left click toggles stroboscopy. Unlike the light
    ''' button, this one does not turn continuous light off first.
    ''' </summary>
    Private Sub btnUsbLightStrobo_MouseDown(sender As Object, e As MouseEventArgs) Handles btnUsbLightStrobo.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            _ucoStrobo.Visible = True
            _ucoStrobo.btnConfig_MouseDown(sender, e)
        Else

            Call UsbLightStrobo()

        End If
    End Sub

    ''' <summary>
    ''' Moving onto the large preview hides it and the delete icon and clears PB_Delete.Tag. The
    ''' next hover over a preview box then positions both again.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove

        If PictureBox1.Visible = True Then

            PictureBox1.Visible = False
            PB_Delete.Visible = False
            PB_Delete.Tag = ""
        End If
    End Sub




    ''' <summary>
    ''' Called on every mouse move over a preview box, and empty boxes are ignored. When
    ''' PB_Delete.Tag already names this box, the icon is only shown again. Otherwise the icon moves
    ''' to the box's top left and PictureBox1 shows the box's image zoomed over the video, 20 pixels
    ''' in from each edge. For example, a 1280x720 player gives a 1240x680 preview.
    ''' </summary>
    Private Sub AnzeigeBildvorschauGross(ByVal sender As Object, ByVal e As MouseEventArgs)

        Dim tmpDeletlocation As New Point
        Dim tmpPicturlocation As New Point
        Dim tmpVideolocation As Point
        On Error Resume Next

        If IsNothing(sender.image) Then Exit Sub

        tmpDeletlocation = sender.location
        tmpPicturlocation = sender.location

        ' Comparing the Tag avoids repeating the layout on every move event over the same box.
        If PB_Delete.Tag = sender.name Then
            PB_Delete.Visible = True
            PB_Delete.Refresh()
        Else

            PB_Delete.Location = tmpDeletlocation
            PB_Delete.Visible = True
            PB_Delete.BringToFront()
            PB_Delete.Refresh()


            PictureBox1.Image = Nothing
            PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

            PictureBox1.Image = sender.Image

            tmpVideolocation = videoSourcePlayer.Location
            tmpVideolocation.X = tmpVideolocation.X + 20
            tmpVideolocation.Y = tmpVideolocation.Y + 20

            PictureBox1.Location = tmpVideolocation
            PictureBox1.Size = videoSourcePlayer.Size
            PictureBox1.Width = PictureBox1.Width - 40
            PictureBox1.Height = PictureBox1.Height - 40

            PictureBox1.Visible = True
            PictureBox1.BringToFront()

        End If

        PB_Delete.Tag = sender.name
        Panel1.Refresh()
    End Sub

    ''' <summary>
    ''' Resets PictureTimer. Unless the sender is PB_Delete or a delete dialog is open, it then
    ''' hides the large preview and the icon and clears the Tag.
    ''' </summary>
    Private Sub AnzeigeBildvorschauGrossausblenden(ByVal sender As Object)
        On Error Resume Next
        PictureTimer = 0

        If sender Is PB_Delete Then Exit Sub

        If PictureBox1.Visible And (Not _viewmsgbox) Then
            PictureBox1.Visible = False
            PB_Delete.Visible = False
            PB_Delete.Tag = ""
            Panel1.Refresh()

        End If

    End Sub

    Private Sub PBDeleteRefresh()
        On Error Resume Next

        Preview_Box_1.Refresh()
        Preview_Box_2.Refresh()
        Preview_Box_3.Refresh()
        Preview_Box_4.Refresh()
        Preview_Box_5.Refresh()
        Preview_Box_6.Refresh()
        Preview_Box_7.Refresh()
        PB_Delete.Refresh()
        Me.lbl_Delete.Refresh()
    End Sub


    ''' <summary>
    ''' The icon holds no file itself: its Tag names the box last hovered, and that box's click
    ''' handler confirms and deletes, with PB_Delete as sender. An empty Tag matches no case.
    ''' </summary>
    Private Sub PB_Delete_Click(sender As Object, e As EventArgs) Handles PB_Delete.Click

        Select Case PB_Delete.Tag

            Case Is = "Preview_Box_1"
                Call Preview_Box_1_Click(sender, e)
            Case Is = "Preview_Box_2"
                Call Preview_Box_2_Click(sender, e)
            Case Is = "Preview_Box_3"
                Call Preview_Box_3_Click(sender, e)
            Case Is = "Preview_Box_4"
                Call Preview_Box_4_Click(sender, e)
            Case Is = "Preview_Box_5"
                Call Preview_Box_5_Click(sender, e)
            Case Is = "Preview_Box_6"
                Call Preview_Box_6_Click(sender, e)
            Case Is = "Preview_Box_7"
                Call Preview_Box_7_Click(sender, e)
            Case Is = "Preview_Box_8"
                Call Preview_Box_8_Click(sender, e)
            Case Is = "Preview_Box_9"
                Call Preview_Box_9_Click(sender, e)
            Case Is = "Preview_Box_10"
                Call Preview_Box_10_Click(sender, e)
            Case Is = "Preview_Box_11"
                Call Preview_Box_11_Click(sender, e)
            Case Is = "Preview_Box_12"
                Call Preview_Box_12_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' While IsMouseonDeleteIcon is True, leaving a box keeps the large preview open.
    ''' </summary>
    Private Sub Preview_Box_1_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_1.MouseLeave
        'hide preview Image
        If Not IsMouseonDeleteIcon Then
            Call AnzeigeBildvorschauGrossausblenden(sender)
        End If

    End Sub
    ''' <summary>
    ''' Entering a box only resets PictureTimer. The large preview appears on MouseMove.
    ''' </summary>
    Private Sub Preview_Box_1_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_1.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_2_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_2.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_2_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_2.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub
    Private Sub Preview_Box_3_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_3.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_3_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_3.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub

    Private Sub Preview_Box_4_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_4.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_4_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_4.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub
    Private Sub Preview_Box_5_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_5.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_5_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_5.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub
    Private Sub Preview_Box_6_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_6.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_6_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_6.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub

    Private Sub Preview_Box_7_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_7.MouseEnter
        PictureTimer = 0
    End Sub

    Private Sub Preview_Box_7_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_7.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub

    Private Sub Preview_Box_8_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_8.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_8_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_8.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub
    Private Sub Preview_Box_9_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_9.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_9_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_9.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub
    Private Sub Preview_Box_10_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_10.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_10_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_10.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub

    Private Sub Preview_Box_11_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_11.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_11_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_11.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub

    Private Sub Preview_Box_12_MouseEnter(sender As Object, e As EventArgs) Handles Preview_Box_12.MouseEnter
        PictureTimer = 0
    End Sub
    Private Sub Preview_Box_12_MouseLeave(sender As Object, e As EventArgs) Handles Preview_Box_12.MouseLeave
        If Not IsMouseonDeleteIcon Then Call AnzeigeBildvorschauGrossausblenden(sender)
    End Sub

    ''' <summary>
    ''' Each MouseMove over boxes 1 to 12 goes to AnzeigeBildvorschauGross, with that box as sender.
    ''' </summary>
    Private Sub Preview_Box_1_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_1.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub

    Private Sub Preview_Box_2_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_2.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_3_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_3.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_4_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_4.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_5_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_5.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_6_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_6.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_7_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_7.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_8_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_8.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_9_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_9.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_10_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_10.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_11_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_11.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub
    Private Sub Preview_Box_12_MouseMove(sender As Object, e As MouseEventArgs) Handles Preview_Box_12.MouseMove
        Call AnzeigeBildvorschauGross(sender, e)
    End Sub

    Private Sub PB_Delete_MouseEnter(sender As Object, e As EventArgs) Handles PB_Delete.MouseEnter
        IsMouseonDeleteIcon = True
    End Sub



    ''' <summary>
    ''' Leaving the icon only clears the flag. Hiding the preview happens on a later box MouseLeave
    ''' or on a move over PictureBox1.
    ''' </summary>
    Private Sub PB_Delete_MouseLeave(sender As Object, e As EventArgs) Handles PB_Delete.MouseLeave
        IsMouseonDeleteIcon = False
    End Sub

    Private Sub PB_Delete_MouseMove(sender As Object, e As MouseEventArgs) Handles PB_Delete.MouseMove

    End Sub


    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Counts ticks since the last reset. At 100 ms per tick, a value of 30 means about three
    ''' seconds.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        PictureTimer = PictureTimer + 1

    End Sub

    Private Sub Preview_Box_1_LocationChanged(sender As Object, e As EventArgs) Handles Preview_Box_1.LocationChanged
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' The button only writes the setting, and it is visible only when VideoWhiteB was true at
    ''' load.
    ''' </summary>
    Private Sub btnWBAuto_Click(sender As Object, e As EventArgs) Handles btnWBAuto.Click
        ' A request for MedicalEDA, whose Timer1 reads the flag and runs the white balance.
        _ConfigIniItemschreiben("btn_Whitebalance", "1")
    End Sub
End Class
