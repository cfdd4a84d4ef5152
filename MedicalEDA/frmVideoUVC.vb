' Shows a live DirectShow camera picture through AForge, lets the user choose the device and its
' video and snapshot resolutions, and turns each snapshot into a picture file that is registered
' in the database and shown in a strip of seven thumbnails. On load, the devices are listed and
' the configured one is selected; that selection fills the resolution combos and the capability
' arrays whose order matches them. Connect applies the chosen entries and starts the player.
' Snapshot frames arrive on the capture thread, are cloned and moved to the UI thread, then saved
' by _captSave and pushed into the preview boxes. The size mode and the width-to-height ratio are
' kept in form fields and applied again on every connect.
Imports System.Windows.Forms
Imports System.Drawing
Imports AForge.Video
Imports AForge.Video.DirectShow

Public Class frmVideoUVC



    Private ImagePfad = "c:\Temp\UVCTEST\"
    ' devices
    Public videoDevices As FilterInfoCollection
    ''' <summary>
    ''' Replaced by a new device object on every device selection; Connect, Disconnect and the
    ''' trigger all act on whichever one is current.
    ''' </summary>
    Public videoDevice As VideoCaptureDevice
    ''' <summary>
    ''' Filled in the same order as videoResolutionsCombo, so the combo's SelectedIndex picks the
    ''' capability in connectButton_Click.
    ''' </summary>
    Public videoCapabilities As VideoCapabilities()
    ''' <summary>
    ''' Filled in the same order as snapshotResolutionsCombo; an empty array means the device offers
    ''' no stills, which keeps the trigger disabled and skips snapshot setup.
    ''' </summary>
    Public snapshotCapabilities As VideoCapabilities()


    ' ----------------------------------------------------------------------------
    ' FORM
    ' ----------------------------------------------------------------------------

    Dim timestart, timestop As Date
    ''' <summary>
    ''' True means the player is stretched to the panel height. It is set from the configuration at
    ''' startup, changed by VideoGroesse and applied again on each connect.
    ''' </summary>
    Dim tmpVideogroessemaximieren As Boolean
    ''' <summary>
    ''' Width divided by height of the video resolution, used to size the player when maximized. It
    ''' starts at 1 and is updated on connect when the device offers video resolutions.
    ''' </summary>
    Dim tmpVideoGroesseRelation As Double = 1


    Private Sub frmVideoUVC_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub
    ''' <summary>
    ''' On Error Resume Next lets each later step run even if one fails, for example when an ini
    ''' item cannot be read.
    ''' </summary>
    Private Sub frmUVCVideo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ----------------------------------------------------------------------------
        ' Push all available video devices into the combobox.
        ' ----------------------------------------------------------------------------
        On Error Resume Next

        'Positionen setzen
        Dim StartPos = Me.Left
        ' StartPos first takes the current Left; the stored value then replaces it before it is
        ' applied.
        StartPos = _ConfigIniItemlesen("Pos_Main_Left", False)
        Me.Left = StartPos
        StartPos = Me.Top
        StartPos = _ConfigIniItemlesen("Pos_Main_Top", False)
        Me.Top = StartPos

        Me.WindowState = FormWindowState.Maximized


        ' The order matters: EnableConnectionControls reads snapshotCapabilities, which exists
        ' only after _StartupDevice has selected a device and that selection has enumerated the
        ' resolutions.
        Sprache_setzen()
        CreateCaptureControle()
        _StartupDevice()
        _StartupSetLayout()
        ' True puts the form into its disconnected state.
        EnableConnectionControls(True)
    End Sub
    ''' <summary>
    ''' Stops the player and waits for the capture thread, so no frame events arrive after the form
    ''' is gone.
    ''' </summary>
    Private Sub frmUVCVideo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Disconnect()
    End Sub

    ''' <summary>
    ''' True is the disconnected state: selection controls and Connect are on, while Disconnect, the
    ''' trigger and the capture button are off. False is the reverse.
    ''' </summary>
    Private Sub EnableConnectionControls(ByVal [enable] As Boolean)

        devicesCombo.Enabled = [enable]
        videoResolutionsCombo.Enabled = [enable]
        snapshotResolutionsCombo.Enabled = [enable]
        connectButton.Enabled = [enable]
        disconnectButton.Enabled = Not [enable]
        ' The trigger is enabled only while connected and only when the device reports at least
        ' one snapshot size. And evaluates both sides.
        triggerButton.Enabled = Not [enable] And (Not snapshotCapabilities.Length = 0)
        btn_Bildaufnahme.Visible = Not [enable]

    End Sub

    ' Enumerate all capabilities supported by video and snapshot sources
    Private Sub devicesCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles devicesCombo.SelectedIndexChanged
        If videoDevices.Count > 0 Then
            ' The combo was filled in the same order as videoDevices, so the selected index picks
            ' the matching moniker.
            videoDevice = New VideoCaptureDevice(videoDevices(devicesCombo.SelectedIndex).MonikerString)

            ' get all supported video frame sizes
            EnumeratedSupportedFrameSizes(videoDevice)
        Else

            videoDevice = New VideoCaptureDevice(videoDevices(devicesCombo.SelectedIndex).MonikerString)

            ' get all supported video frame sizes
            EnumeratedSupportedFrameSizes(videoDevice)

        End If

    End Sub

    ' Enumerate the video and still frame sizes that the camera supports
    Private Sub EnumeratedSupportedFrameSizes(videoDevice As VideoCaptureDevice)
        Me.Cursor = Cursors.WaitCursor

        ' Both combos are emptied first, so switching devices never leaves sizes from the previous
        ' camera.
        videoResolutionsCombo.Items.Clear()
        snapshotResolutionsCombo.Items.Clear()

        Try
            videoCapabilities = videoDevice.VideoCapabilities
            snapshotCapabilities = videoDevice.SnapshotCapabilities

            For Each capabilty As VideoCapabilities In videoCapabilities
                ' Each capability is shown as "W x H" in array order, for example "640 x 480", so
                ' the combo position and the array index stay equal.
                videoResolutionsCombo.Items.Add(String.Format("{0} x {1}", capabilty.FrameSize.Width, capabilty.FrameSize.Height))
            Next

            For Each capabilty As VideoCapabilities In snapshotCapabilities
                snapshotResolutionsCombo.Items.Add(String.Format("{0} x {1}", capabilty.FrameSize.Width, capabilty.FrameSize.Height))
            Next


            ' A placeholder entry keeps the combo selectable, but the array stays empty, so
            ' connectButton_Click skips setting a resolution.
            If videoCapabilities.Length = 0 Then
                videoResolutionsCombo.Items.Add("Not supported")
            End If

            If snapshotCapabilities.Length = 0 Then
                snapshotResolutionsCombo.Items.Add("Not supported")
            End If

            ' Selects the last entry; for example, three sizes give index 2.
            videoResolutionsCombo.SelectedIndex = videoResolutionsCombo.Items.Count - 1
            snapshotResolutionsCombo.SelectedIndex = 0

            Me.Cursor = Cursors.Default


        Catch generatedExceptionName As Exception
            ' On any failure, the combos keep whatever was added so far and only the cursor is
            ' restored.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '' Main program
    Private Sub connectButton_Click(sender As Object, e As EventArgs) Handles connectButton.Click
        Try
            ' Without a selected device the click does nothing.
            If Not IsNothing(videoDevice) Then
                ' Set the video resolution
                If Not [IsNothing](videoCapabilities) And Not videoCapabilities.Length = 0 Then
                    ' The combo index addresses the capability array directly because both were
                    ' filled in the same order.
                    videoDevice.VideoResolution = videoCapabilities(videoResolutionsCombo.SelectedIndex)
                    tmpVideoGroesseRelation = 1
                    ' VB "/" gives a Double. For example, 1280 x 720 gives 1280 / 720 ≈ 1.778,
                    ' which VideoGroesse later uses for the player width.
                    tmpVideoGroesseRelation = videoDevice.VideoResolution.FrameSize.Width / videoDevice.VideoResolution.FrameSize.Height
                End If

                ' Snapshot setup runs only when the device has still sizes. ProvideSnapshots and
                ' SnapshotResolution are set before the player starts the device.
                If Not [IsNothing](snapshotCapabilities) And Not snapshotCapabilities.Length = 0 Then
                    ' Set the video resolution

                    videoDevice.VideoResolution = videoCapabilities(videoResolutionsCombo.SelectedIndex)

                    ' Set the snapshot resolution and add a snapshot event handler
                    videoDevice.ProvideSnapshots = True
                    videoDevice.SnapshotResolution = snapshotCapabilities(snapshotResolutionsCombo.SelectedIndex)
                    ' Snapshot frames are raised on the capture thread; Disconnect removes this
                    ' handler again.
                    AddHandler videoDevice.SnapshotFrame, New NewFrameEventHandler(AddressOf videoDevice_SnapshotFrame)
                End If

                ' Connected state: the selection controls are locked so the resolution cannot
                ' change while frames are running.
                EnableConnectionControls(False)

                ' Start playing
                videoSourcePlayer.VideoSource = videoDevice
                ' The player owns the capture from here and displays each new frame.
                videoSourcePlayer.Start()

                ' Applies the stored size mode again, now with the ratio of the chosen resolution.
                VideoGroesse(tmpVideogroessemaximieren)


            End If
        Catch generatedExceptionName As Exception
            MsgBox(generatedExceptionName.Message)
        End Try
    End Sub
    Private Sub Disconnect()
        ' Acts only while a source is attached, so a second call, for example Disconnect followed
        ' by closing the form, does nothing.
        If Not IsNothing(videoSourcePlayer.VideoSource) Then
            videoSourcePlayer.SignalToStop()
            ' Blocks the UI thread until the capture thread has ended.
            videoSourcePlayer.WaitForStop()
            videoSourcePlayer.VideoSource = Nothing

            ' remove snapshot event handler
            If videoDevice.ProvideSnapshots Then
                ' A delegate built from the same method and instance compares equal to the one
                ' added in connectButton_Click, so this removes that subscription.
                RemoveHandler videoDevice.SnapshotFrame, New NewFrameEventHandler(AddressOf videoDevice_SnapshotFrame)
            End If

            EnableConnectionControls(True)
        End If
    End Sub

    Private Sub triggerButton_Click(sender As Object, e As EventArgs) Handles triggerButton.Click
        If Not IsNothing(videoDevice) And videoDevice.ProvideSnapshots = True Then
            ' Asks the device for a still. The picture arrives later through the SnapshotFrame
            ' event, not as a return value.
            videoDevice.SimulateTrigger()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the capture thread.
    ''' </summary>
    Private Sub videoDevice_SnapshotFrame(sender As Object, EventArgs As NewFrameEventArgs)
        Console.WriteLine(EventArgs.Frame.Size)
        ' The frame is cloned because the event's bitmap belongs to the device; the clone is what
        ' the UI thread saves and later disposes.
        ShowSnapshot(DirectCast(EventArgs.Frame.Clone(), Bitmap))
    End Sub


    Private Sub ShowSnapshot(snapshot As Bitmap)


        ' A call from the capture thread queues itself once more on the UI thread with the same
        ' bitmap; that second call takes the Else branch.
        If Me.InvokeRequired Then
            ' BeginInvoke leaves the capture thread free, so a disconnect that waits for it on the
            ' UI thread does not wait for this save as well.
            Me.BeginInvoke(New Action(Of Bitmap)(AddressOf ShowSnapshot), snapshot)
        Else

            ' _captSave writes the file and disposes this bitmap.
            _captSave(snapshot)
        End If
    End Sub

    ''' <summary>
    ''' Left-pads with "0" until the text is at least anzstellen characters long. For example, ("7",
    ''' 2) gives "07", while ("123", 2) returns "123" unchanged.
    ''' </summary>
    Public Function fill0(ByVal tmptext As String, ByVal anzstellen As Integer) As String
        On Error Resume Next
        Dim zwstring = tmptext
        If Not Len(tmptext) >= anzstellen Then
            While Not Len(zwstring) >= anzstellen
                zwstring = "0" & zwstring
            End While
        End If
        Return (zwstring)

    End Function

    Private Sub disconnectButton_Click(sender As Object, e As EventArgs) Handles disconnectButton.Click
        Disconnect()
    End Sub

    Public Sub Sprache_setzen()

        ' Sprache für Button Beenden lesen
        Sprache_lesen("VideoView_btn_close")
        ' Sprache_lesen fills _BELLATIA_Sprache, so each tooltip is read directly after its own
        ' lookup.
        btn_close.ToolTipText = _BELLATIA_Sprache.Tooltip & " "

        ' Sprache für Button Bildaufnahme lesen
        Sprache_lesen("VideoView_btn_Bildaufnahme")
        btn_Bildaufnahme.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_VidSeq_Start")
        Sprache_lesen("VideoView_btn_Videogross")
        btn_Videogross.ToolTipText = _BELLATIA_Sprache.Tooltip & " "
        Sprache_lesen("VideoView_btn_Videoklein")
        btn_Videoklein.ToolTipText = _BELLATIA_Sprache.Tooltip & " "

    End Sub
    Private Sub CreateCaptureControle()

        On Error Resume Next
        ' The thumbnail panel is hidden while the configuration is in video-sequence mode.
        If _BELLATIA_Main_Config._VideoSeq_aufnahme = True Then
            Me.Panel1.Visible = False
        Else
            Me.Panel1.Visible = True
        End If

        ' The video area takes all space not used by the thumbnail panel.
        Me.Panel2.Dock = DockStyle.Fill
        Me.Panel2.BackColor = Color.DarkGray

    End Sub
    Private Sub _StartupDevice()
        On Error Resume Next
        ' Listing the devices and selecting one also enumerates the resolutions, through the
        ' combo's SelectedIndexChanged event.
        videodevsetzen(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle)
        tmpVideogroessemaximieren = _BELLATIA_Main_Config.Videoquelle_Current.Videogroessemaximieren


    End Sub
    '--- Camera Einstellungen für die Kamerawelt
    Private Sub videodevsetzen(Optional ByVal VideodevName As String = "")
        On Error Resume Next
        Dim tmpVideoDevice As Boolean = False
        Dim TmpVideodevName As String = ""

        ' Enumerates the DirectShow video input category again on each call.
        videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)


        If videoDevices.Count <> 0 Then
            ' add all devices to combo
            For Each device As FilterInfo In videoDevices
                devicesCombo.Items.Add(device.Name)

                ' The configured name is matched case-insensitively to decide whether it can be
                ' selected.
                If device.Name.ToUpper = _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle.ToUpper Then
                    tmpVideoDevice = True
                End If

            Next
        Else
            devicesCombo.Items.Add("No DirectShow devices found")
        End If


        If tmpVideoDevice = True Then
            ' Setting the selection raises SelectedIndexChanged, which creates videoDevice and
            ' fills the resolution combos.
            devicesCombo.SelectedItem = _BELLATIA_Main_Config.Videoquelle_Current.Videoquelle
        Else
            ' Falls back to the first entry when the configured device is not present.
            devicesCombo.SelectedIndex = 0
        End If

    End Sub
    Private Sub _StartupSetLayout()

        Me.BackColor = Color.DarkGray

        ' Only one of the two size buttons is visible at a time, the one for the mode that is not
        ' active.
        If tmpVideogroessemaximieren Then
            btn_Videogross.Visible = False
            btn_Videoklein.Visible = True
        Else
            btn_Videogross.Visible = True
            btn_Videoklein.Visible = False
        End If


        ' Lets the player size itself to the frame until VideoGroesse(True) overrides this.
        videoSourcePlayer.AutoSizeControl = True

        Me._sbmain.Visible = False
        ' The capture button stays hidden until connecting calls EnableConnectionControls(False).
        Me.btn_Bildaufnahme.Visible = False


    End Sub



    ' ----------------------------------------------------------------------------
    ' Buttons
    ' ----------------------------------------------------------------------------
    Private Sub btn_close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_close.Click

        ' Closing raises FormClosing, which disconnects the camera.
        Me.Close()

    End Sub
    Private Sub btn_Bildaufnahme_Click(ByVal sender As Object, e As EventArgs) Handles btn_Bildaufnahme.Click
        ' The capture button does the same as the trigger: it requests a still from the device.
        triggerButton_Click(sender, e)
        Exit Sub

    End Sub

    Private Sub btn_Videogross_Click(sender As Object, e As EventArgs) Handles btn_Videogross.Click
        VideoGroesse(True)
    End Sub

    Private Sub btn_Videoklein_Click(sender As Object, e As EventArgs) Handles btn_Videoklein.Click
        VideoGroesse(False)
    End Sub

    ''' <summary>
    ''' True fixes the player to the panel height, with its width derived from the resolution ratio.
    ''' False hands sizing back to the player. The choice is stored so connect can apply it again.
    ''' </summary>
    Private Sub VideoGroesse(ByVal Art As Boolean)
        tmpVideogroessemaximieren = Art

        If tmpVideogroessemaximieren Then
            videoSourcePlayer.AutoSizeControl = False
            videoSourcePlayer.Top = 0
            videoSourcePlayer.Left = 0


            videoSourcePlayer.Height = Panel2.Height


            ' For example, a panel height of 720 with ratio 1280/720 gives a width of 1280. The
            ' Double is rounded when it is stored in the integer Width.
            videoSourcePlayer.Width = (Panel2.Height * tmpVideoGroesseRelation)

            btn_Videogross.Visible = False
            btn_Videoklein.Visible = True


        Else
            videoSourcePlayer.Dock = DockStyle.None
            btn_Videogross.Visible = True
            btn_Videoklein.Visible = False
            ' AutoSizeControl makes the player size itself to the frame again.
            videoSourcePlayer.AutoSizeControl = True

        End If
    End Sub

    ' Bitmap speichern
    Public Sub _captSave(ByVal _Bitmap As Bitmap)
        On Error Resume Next

        Dim Jpeg As System.Drawing.Imaging.EncoderParameter
        Dim Jpegs As System.Drawing.Imaging.EncoderParameters
        Dim ImageCodec As System.Drawing.Imaging.ImageCodecInfo

        Dim Filename As String = ""
        Dim Bildaufnahme As String
        Dim OutFormat As System.Drawing.Imaging.ImageFormat


        ' The name is yyyyMMdd-HHmmss plus extension, for example "...-093005.jpg".
        Filename += fill0(Now.Year.ToString, 4)
        Filename += fill0(Now.Month.ToString, 2)
        Filename += fill0(Now.Day.ToString, 2)
        Filename += "-"
        Filename += fill0(Now.Hour.ToString, 2)
        Filename += fill0(Now.Minute.ToString, 2)
        Filename += fill0(Now.Second.ToString, 2)
        ' The extension follows BildTyp, and any value other than JPG or TIF falls back to .jpg.
        Select Case UCase(_BELLATIA_Main_Config.Videoquelle_Current.BildTyp)
            Case "JPG"
                Filename += ".jpg"
            Case "TIF"
                Filename += ".tif"
            Case Else
                Filename += ".jpg"
        End Select


        ' A second snapshot in the same second does not overwrite the first.
        Bildaufnahme = _FreierDateiname(_BELLATIA_Main_Config.Datenpfad_aktuell, Filename)
        ' The data path is concatenated directly, so it must already end with a path separator.
        Filename = _BELLATIA_Main_Config.Datenpfad_aktuell & Bildaufnahme.ToString
        Dim tmpbitpmap = _Bitmap

        ' Encoder für das Bildformat ermitteln
        Select Case UCase(_BELLATIA_Main_Config.Videoquelle_Current.BildTyp)
            Case "JPG"
                OutFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                ImageCodec = GetEncoderInfo("image/jpeg")
            Case "TIF"
                OutFormat = System.Drawing.Imaging.ImageFormat.Tiff
                ImageCodec = GetEncoderInfo("image/tiff")
            Case Else
                OutFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                ImageCodec = GetEncoderInfo("image/jpeg")

        End Select
        ' Qualität
        Jpeg = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 100L)
        Jpegs = New System.Drawing.Imaging.EncoderParameters(1)
        Jpegs.Param(0) = Jpeg

        ' Image speichern, through a file stream: under Mono GDI+ takes no Windows path.
        Dim _Datei As New IO.FileStream(Filename, IO.FileMode.Create)
        tmpbitpmap.Save(_Datei, ImageCodec, Jpegs)
        _Datei.Close()
        ' The clone made in videoDevice_SnapshotFrame is released here, once it is written.
        tmpbitpmap.Dispose()

        ' Entries are added while the count is at most 100, so indices 0 to 100 are written; later
        ' pictures are still saved but not queued.
        If BELLATIA_Imagestoload_count <= 100 Then

            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpath = _BELLATIA_Main_Config.Datenpfad_aktuell
            BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern = Bildaufnahme.ToString
            BELLATIA_Imagestoload_count = BELLATIA_Imagestoload_count + 1
        End If

        '--- Einlesen der Reihenfolge in die DB
        Dim _BildFahrtname = ""
        _BildFahrtname = ""
        ' Strips the image root from the full path. For example, a root of 5 characters followed
        ' by "P1\x.jpg" leaves "P1\x.jpg": Mid starts one character after the root and takes the
        ' rest.
        _BildFahrtname = Mid(Filename,
                         Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1,
                         Len(Filename) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))

        _Bild_in_db_eintragen("", "",
                              _BELLATIA_Main_Config.PatientData_PAT_NUMMER,
                              Bildaufnahme,
                              _BildFahrtname,
                              "")

        ' The thumbnail is read back from the saved file rather than from the disposed bitmap.
        CapturedImagesShow(Filename)

    End Sub

    ''' <summary>
    ''' Linear search through the installed GDI+ encoders by MIME type; returns Nothing when none
    ''' matches.
    ''' </summary>
    Private Shared Function GetEncoderInfo(mimeType As String) As System.Drawing.Imaging.ImageCodecInfo

        Dim j As Integer, encoders As Imaging.ImageCodecInfo()
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then Return encoders(j)
        Next
        Return Nothing

    End Function
    ''' <summary>
    ''' Shifts every thumbnail down one box, drops the picture from box 7 and puts the new file into
    ''' box 1.
    ''' </summary>
    Private Sub CapturedImagesShow(ByVal Filename As String)
        On Error Resume Next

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
        Dim _Datei As New IO.FileStream(Filename, IO.FileMode.Open, IO.FileAccess.Read)
        ' Copying into a new Bitmap detaches the picture from the stream, so the stream can be
        ' closed and the file deleted later.
        Preview_Box_1.Image = New Bitmap(Image.FromStream(_Datei))
        _Datei.Close()
        ' The path goes with the picture, for the delete on a click.
        Preview_Box_1.Image.Tag = Filename

    End Sub
    Private Sub CapturedImagesShowBitmap(ByVal BMP As Bitmap)

        ' The same shift as CapturedImagesShow, but the bitmap is used as given instead of being
        ' read from a file.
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
    Private Sub btn_close_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_close.MouseDown
        ' A right-click on the close button shows or hides GroupBox1.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            GroupBox1.Visible = Not GroupBox1.Visible

        End If
    End Sub


    Private Sub videoSourcePlayer_Click(sender As Object, e As EventArgs) Handles videoSourcePlayer.Click

    End Sub

    Private Sub videoSourcePlayer_Resize(sender As Object, e As EventArgs) Handles videoSourcePlayer.Resize
        ' Shows the current player size, for example "w:1280  h:720".
        Label5.Text = "w:" & videoSourcePlayer.Width & "  h:" & videoSourcePlayer.Height
    End Sub

    Private Sub frmVideoUVC_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' For example, a form width of 1920 and a panel height of 1000 give (1920 − 1330) × 0.75 =
        ' 442.5. Storing that in the integer Width rounds it to even, giving 442.
        Panel1.Width = (Me.Width - Panel1.Height * 1.33) * 0.75
        ' The timer runs once: its Tick handler only stops it again.
        Timer1.Interval = 1000
        Timer1.Start()
    End Sub


    Private Sub Preview_Box_2_Click(sender As Object, e As EventArgs) Handles Preview_Box_2.Click
        ' Box 2 forwards to the shared handler, which works on whichever box is the sender.
        Preview_Box_1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A click on a thumbnail asks, then deletes that picture and its row of the current patient,
    ''' and empties the box.
    ''' </summary>
    Private Sub Preview_Box_1_Click(sender As Object, e As EventArgs) Handles Preview_Box_1.Click, Preview_Box_3.Click, Preview_Box_4.Click, Preview_Box_5.Click, Preview_Box_6.Click, Preview_Box_7.Click
        On Error Resume Next
        Dim _Box As PictureBox = sender
        ' Empty boxes ignore clicks.
        If _Box.Image Is Nothing Then Exit Sub
        Sprache_lesen("EDAVMain_btn_Delete_1")
        If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
            ' The Tag holds the full path set when the thumbnail was created.
            Dim _Filename As String = _Box.Image.Tag
            _Box.Image = Nothing
            ' The database row is removed by file name before the file itself is deleted.
            _pic_infos_delete(filenamefromfilepath(_Filename))
            IO.File.Delete(_Filename)
        End If
    End Sub

    Private Sub Panel1_SizeChanged(sender As Object, e As EventArgs) Handles Panel1.SizeChanged
        On Error Resume Next
        ' Stacks the seven boxes as squares of the panel's width. For example, a width of 200 puts
        ' their tops at 0, 200, 400, up to 1200.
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
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub frmVideoUVC_SystemColorsChanged(sender As Object, e As EventArgs) Handles Me.SystemColorsChanged

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()

    End Sub

    Private Sub frmVideoUVC_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

    End Sub

    Private Sub frmVideoUVC_Scroll(sender As Object, e As ScrollEventArgs) Handles Me.Scroll

    End Sub

    Private Sub frmVideoUVC_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        On Error Resume Next
        ' In video-sequence mode the keys are ignored entirely.
        If _BELLATIA_Main_Config._VideoSeq_aufnahme Then
            Exit Sub
        End If


        Select Case e.KeyCode
            Case Keys.Enter, Keys.M

                ' Enter or M takes a picture through the capture button, exactly as a click would.
                btn_Bildaufnahme.PerformClick()

            Case Keys.F2

                Exit Sub

            Case Keys.F3

                Exit Sub


            Case Keys.D1

                Exit Sub
        End Select


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        btn_Bildaufnahme.PerformClick()
    End Sub


End Class
