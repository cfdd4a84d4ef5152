' Wraps a LEADTOOLS PlayCtrl in a user control with playback, seeking, frame-step, selection and
' still-capture buttons. A host calls _CreateViewer to build the player for one file, and can call
' _Mute before or after it. Player events drive the UI: StateChanged enables buttons per play
' state, tracking events move the position trackbar and the selection markers, and
' SetSeekingButtonsState re-reads the seeking capabilities after each change. The Play, Pause and
' Stop presses are reported through _ButtonPress, or _ButtonPress_Viewer2 when the press was
' passed in from elsewhere, so that two viewers can be kept in step.
Imports System.Runtime.InteropServices
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.ImageProcessing
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.Multimedia

Public Class UcoVideoViewer

    ''' <summary>
    ''' Stays Nothing until _CreateViewer runs, so every handler that touches it depends on that
    ''' call having happened first.
    ''' </summary>
    Public _vPlayCtrl As PlayCtrl
    Public _viewer As Leadtools.WinForms.RasterImageViewer
    ''' <summary>
    ''' Created on the first still capture and then reused for later saves.
    ''' </summary>
    Private _codec As RasterCodecs
    Private _ViewerName As String
    ' status bar panel indexes
    Const SB_POSITION As Integer = 0
    Const SB_DURATION As Integer = 1
    ''' <summary>
    ''' These two flags keep the selection buttons disabled and make BtnStart seek to the stream
    ''' start instead of the selection start.
    ''' </summary>
    Private bDVDSource As Boolean = False
    Private bUDPSource As Boolean = False
    ''' <summary>
    ''' Set when playback stops: True only when the source reports both a nonzero video width and a
    ''' nonzero video height.
    ''' </summary>
    Private Video As Boolean


    Private Sub UcoVideoViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub _CreateViewer(ByVal SelectedFileName As String, ByVal _CreateViewerName As String)

        Try
            ' Each call adds a new player to Controls. Fill docking and BringToFront put it over
            ' the other child controls.
            _vPlayCtrl = New Leadtools.Multimedia.PlayCtrl

            Me.Controls.Add(_vPlayCtrl)
            _vPlayCtrl.BringToFront()
            _vPlayCtrl.Dock = DockStyle.Fill

            ' Handle events for basic
            AddHandler _vPlayCtrl.MediaEvent, AddressOf PlayCtrl_MediaEvent
            ' Handlers are attached before SourceFile is set, so any state change raised while the
            ' source loads already updates the buttons.
            AddHandler _vPlayCtrl.StateChanged, AddressOf PlayCtrl_StateChanged

            AddHandler _vPlayCtrl.TrackingPositionChanged, AddressOf PlayCtrl_TrackingPositionChanged
            AddHandler _vPlayCtrl.TrackingSelectionChanged, AddressOf PlayCtrl_TrackingSelectionChanged

            _vPlayCtrl.VideoWindowSizeMode = Leadtools.Multimedia.SizeMode.Fit
            ' With AutoStart off, loading the file leaves the player idle until BtnPlay_Click
            ' calls Run.
            _vPlayCtrl.AutoStart = False
            ' Takes the mute state from the button, so a _Mute call made before this point still
            ' takes effect.
            _vPlayCtrl.Mute = BtnMute.Checked
            _vPlayCtrl.SourceFile = SelectedFileName

            ' set min-max range of track position scrollbar
            trkPosition.SetRange(0, 10000)
            ' Assigned after SourceFile, so if loading throws, the name is left unset and later
            ' button events report the old or empty name.
            _ViewerName = _CreateViewerName
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Forwards to the two-argument overload. The last argument does not change what is built.
    ''' </summary>
    Public Sub _CreateViewer(ByVal SelectedFileName As String, ByVal _CreateViewerName As String, ByVal _Demo As Boolean)
        _CreateViewer(SelectedFileName, _CreateViewerName)
    End Sub

    ''' <summary>
    ''' May be called before _CreateViewer; the mute button keeps the state.
    ''' </summary>
    Public Sub _Mute(ByVal _Stumm As Boolean)
        BtnMute.Checked = _Stumm
        If _vPlayCtrl IsNot Nothing Then _vPlayCtrl.Mute = _Stumm
    End Sub

    Private Sub BtnMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMute.CheckedChanged
        _Mute(BtnMute.Checked)
    End Sub

    ''' <summary>
    ''' Saves the frame on show (the button is enabled only while stopped or paused) as a picture of
    ''' the patient in the current tab folder, named and registered as the capture window does, and
    ''' queues it for the thumbnails.
    ''' </summary>
    Private Sub btn_FileSave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FileSave.CheckedChanged
        If Not btn_FileSave.Checked Then Exit Sub
        Try
            ' Names the file by the current second. Two captures in the same second produce the
            ' same name.
            Dim Zielbildpath As String = Format(Now, "yyyyMMdd-HHmmss") & ".jpg"
            Dim tmpZielbildpath As String = _BELLATIA_Main_Config.Datenpfad_aktuell & Zielbildpath
            If _codec Is Nothing Then _codec = New RasterCodecs
            ' The frame grabbed by GetStillImage is wrapped as a RasterImage and written as a
            ' 24-bit JPEG. The Using block releases the image even when the save throws.
            Using image As New RasterImage(CType(_vPlayCtrl.GetStillImage(1000), System.Drawing.Bitmap))
                _codec.Save(image, tmpZielbildpath, RasterImageFormat.Jpeg, 24)
            End Using
            ' Entries are queued only while the count is at most 100. Past that, the frame is
            ' still saved and registered but not queued for thumbnails.
            If BELLATIA_Imagestoload_count <= 100 Then
                BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpath = _BELLATIA_Main_Config.Datenpfad_aktuell
                BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern = Zielbildpath
                BELLATIA_Imagestoload_count = BELLATIA_Imagestoload_count + 1
            End If
            ' The fifth argument is the full path minus its first Len(Datenpfad_bilder)
            ' characters. That is the path relative to the picture folder when the current folder
            ' lies under it.
            _Bild_in_db_eintragen("", "", _BELLATIA_Main_Config.PatientData_PAT_NUMMER, Zielbildpath, Mid(tmpZielbildpath, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1), "")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        btn_FileSave.Checked = False
    End Sub

    Private Sub PlayCtrl_MediaEvent(ByVal sender As System.Object, ByVal e As Leadtools.Multimedia.MediaEventArgs)
        Dim seekingCaps As Leadtools.Multimedia.PlaySeeking
        seekingCaps = 0
        ' The handler acts on only three event codes; all other media events are ignored.
        Select Case e.eventCode

            Case Leadtools.Multimedia.MediaEventCode.EC_DVD_VALID_UOPS_CHANGE
                ' enable the position trackbar only if the source can seek
                seekingCaps = _vPlayCtrl.CheckSeekingCapabilities(Leadtools.Multimedia.PlaySeeking.Forward Or Leadtools.Multimedia.PlaySeeking.Backward)
                ' Only Forward and Backward are tested here. SetSeekingButtonsState can change
                ' this again on the next state or position event.
                trkPosition.Enabled = seekingCaps <> 0

                ' this section is for dvd; demostrates the dvd system messages:
            Case Leadtools.Multimedia.MediaEventCode.EC_DVD_PARENTAL_LEVEL_CHANGE
                Dim oDCpc As DVDControl
                Dim acceptLevelChange As Boolean

                ' Asks the user, then passes the answer to the DVD controller. Without a DVD
                ' controller, nothing is sent back.
                acceptLevelChange = MessageBox.Show("Accept Parental Level Change Request?", "Accept Change?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes

                If acceptLevelChange Then
                    oDCpc = _vPlayCtrl.DvdController

                    If oDCpc IsNot Nothing Then
                        oDCpc.AcceptParentalLevelChange(True)
                    End If
                Else
                    oDCpc = _vPlayCtrl.DvdController

                    If oDCpc IsNot Nothing Then
                        oDCpc.AcceptParentalLevelChange(False)
                    End If
                End If

            Case Leadtools.Multimedia.MediaEventCode.EC_DVD_ERROR

                ' For every listed DVD error except the region case, a message is shown and
                ' playback is stopped.
                Select Case CType(e.param1, Leadtools.Multimedia.DVDError)

                    ' these following messages are not really supposed to happen they indicate serious disc/hw deficiencies:
                    Case Leadtools.Multimedia.DVDError.Unexpected
                        MessageBox.Show("An unexpected error (possibly incorrectly authored content) was encountered." & System.Environment.NewLine & "Can't playback this DVD-Video disc.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        _vPlayCtrl.Stop()
                    Case Leadtools.Multimedia.DVDError.CopyProtectFail
                        MessageBox.Show("Key exchange for DVD copy protection failed." & System.Environment.NewLine & "Can't playback this DVD-Video disc.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        _vPlayCtrl.Stop()
                    Case Leadtools.Multimedia.DVDError.InvalidDVD1_0Disc
                        MessageBox.Show("This DVD-Video disc is incorrectly authored for v1.0  of the spec." & System.Environment.NewLine & "Can't playback this disc.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        _vPlayCtrl.Stop()
                        'these following refer to hw/system/parental lock mismatch, they can happen depending on the system:
                    Case Leadtools.Multimedia.DVDError.InvalidDiscRegion
                        Dim oDCr As DVDControl
                        Dim changeRegion As Boolean

                        ' region changes are limited to maximum of 5 on the device,  after which need to do it by dos command
                        changeRegion = MessageBox.Show("This DVD-Video disc cannot be played, because it is not" & System.Environment.NewLine & "authored to play in the current system region." & System.Environment.NewLine & "The region mismatch may be fixed by changing the system region." & System.Environment.NewLine & "Should I change the region (you can only do this 5 times)?", "Error", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes
                        ' Stops the player before opening the region change with this control as
                        ' owner, then restarts playback. If the user declines, nothing is stopped.
                        If changeRegion Then
                            _vPlayCtrl.Stop()
                            oDCr = _vPlayCtrl.DvdController
                            If oDCr IsNot Nothing Then
                                oDCr.ChangeDVDRegion(Me)
                            End If
                            _vPlayCtrl.Run()
                        End If
                    Case Leadtools.Multimedia.DVDError.LowParentalLevel
                        MessageBox.Show("Player parental level is set lower than the lowest parental" & System.Environment.NewLine & "level available in this DVD-Video content." & System.Environment.NewLine & "Cannot playback this DVD-Video disc.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        _vPlayCtrl.Stop()
                    Case Leadtools.Multimedia.DVDError.MacrovisionFail
                        MessageBox.Show("This DVD-Video content is protected by Macrovision." & System.Environment.NewLine & "The system does not satisfy Macrovision requirement." & System.Environment.NewLine & "Can't continue playing this disc.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        _vPlayCtrl.Stop()
                    Case Leadtools.Multimedia.DVDError.IncompatibleSystemAndDecoderRegions
                        MessageBox.Show("No DVD-Video disc can be played on this system, because " & System.Environment.NewLine & "the system region does not match the decoder region." & System.Environment.NewLine & "Please contact the manufacturer of this system.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        _vPlayCtrl.Stop()
                    Case Leadtools.Multimedia.DVDError.IncompatibleDiscAndDecoderRegions
                        MessageBox.Show("This DVD-Video disc cannot be played on this system, because it is" & System.Environment.NewLine & "not authored to be played in the installed decoder's region.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        _vPlayCtrl.Stop()
                End Select
        End Select
    End Sub

    Private Sub PlayCtrl_StateChanged(ByVal sender As System.Object, ByVal e As Leadtools.Multimedia.StateChangedEventArgs)
        Dim seekingCaps As Leadtools.Multimedia.PlayState
        seekingCaps = 0
        Select Case e.state
            Case Leadtools.Multimedia.PlayState.Stopped

                ' Update GUI
                BtnPlay.Enabled = True
                BtnPause.Enabled = False
                BtnStop.Enabled = False
                btn_FileSave.Enabled = True

                If seekingCaps = 0 Then

                    Try
                        trkPosition.Enabled = True
                        BtnSelStart.Enabled = True
                        btnSelEnd.Enabled = True

                        ' These two lines override the True set just above, so the selection
                        ' buttons end up enabled only for sources that are neither DVD nor UDP.
                        BtnSelStart.Enabled = Not bDVDSource And Not bUDPSource
                        btnSelEnd.Enabled = Not bDVDSource And Not bUDPSource

                        ' Update status bar panels text and show positions if needed
                        sbMain.Panels(SB_POSITION).Text = FormatPosition(_vPlayCtrl.CurrentPosition)
                        sbMain.Panels(SB_DURATION).Text = FormatPosition(_vPlayCtrl.Duration)
                        Video = False

                        Video = ((_vPlayCtrl.VideoWidth <> 0) And (_vPlayCtrl.VideoHeight <> 0))

                    Catch
                    End Try
                End If

            Case Leadtools.Multimedia.PlayState.Paused

                ' Update GUI
                BtnPlay.Enabled = True
                BtnPause.Enabled = False
                BtnStop.Enabled = True
                btn_FileSave.Enabled = True

            Case Leadtools.Multimedia.PlayState.Running
                ' Update GUI
                BtnPlay.Enabled = False
                BtnPause.Enabled = True
                BtnStop.Enabled = True
                btn_FileSave.Enabled = False

            ' Any state other than Stopped, Paused or Running disables every control and clears
            ' both status panels.
            Case Else
                ' Update GUI
                BtnPlay.Enabled = False
                BtnPause.Enabled = False
                BtnStop.Enabled = False
                BtnSelStart.Enabled = False
                btnSelEnd.Enabled = False
                trkPosition.Enabled = False
                btn_FileSave.Enabled = False

                ' Clear status bar panels
                sbMain.Panels(SB_POSITION).Text = ""
                sbMain.Panels(SB_DURATION).Text = ""
        End Select

        ' update gui
        SetSeekingButtonsState()
    End Sub
    Private Sub PlayCtrl_TrackingPositionChanged(ByVal sender As System.Object, ByVal e As Leadtools.Multimedia.TrackingPositionChangedEventArgs)
        Try
            ' The event position is on the same 0..10000 scale as the trackbar. Any failure, such
            ' as a value outside that range, is ignored.
            trkPosition.Value = e.position
            sbMain.Panels(SB_POSITION).Text = FormatPosition(_vPlayCtrl.CurrentPosition)
            SetSeekingButtonsState()
            ' refresh since timer keeps this code from working
            sbMain.Refresh()
        Catch
        End Try
    End Sub
    Private Sub PlayCtrl_TrackingSelectionChanged(ByVal sender As System.Object, ByVal e As Leadtools.Multimedia.TrackingSelectionChangedEventArgs)
        UpdateSelectionStartEnd(e.selStart, e.selEnd)

    End Sub
    ''' <summary>
    ''' Splits seconds into hours, minutes and seconds with milliseconds. For 3725.5: hour = 1,
    ''' remainder 125.5; min = 2, remainder 5.5; sec = "05.500"; result "01:02:05.500". The "00.000"
    ''' format always gives at least six characters, so the seconds padding never applies. The
    ''' decimal separator follows the current culture.
    ''' </summary>
    Private Function FormatPosition(ByVal ts As Double) As String
        Dim min As String = Nothing
        Dim hour As String = Nothing
        Dim sec As String = Nothing

        ' get the parts for formatting 
        hour = CInt(Fix(ts / 3600)).ToString()
        ' Mod works on Double here, so the fractional part of the seconds is kept for the seconds
        ' field.
        ts = ts Mod 3600
        min = CInt(Fix(ts / 60)).ToString()
        ts = ts Mod 60
        sec = (ts).ToString("00.000")
        ' add 
        If hour.Length < 2 Then
            hour = "0" + hour
        End If
        If min.Length < 2 Then
            min = "0" + min
        End If
        If sec.Length < 2 Then
            sec = "0" + sec
        End If
        Return hour + ":" + min + ":" + sec
    End Function

    Private Sub SetSeekingButtonsState()
        Dim caps As PlaySeeking
        caps = Nothing
        ' enable/disable the seeking and frame stepping controls 
        caps = _vPlayCtrl.CheckSeekingCapabilities(Leadtools.Multimedia.PlaySeeking.Forward Or Leadtools.Multimedia.PlaySeeking.Backward Or Leadtools.Multimedia.PlaySeeking.FrameForward Or Leadtools.Multimedia.PlaySeeking.FrameBackward)

        trkPosition.Enabled = caps <> 0

        BtnStart.Enabled = Convert.ToBoolean((caps And Leadtools.Multimedia.PlaySeeking.Backward))
        BtnEnd.Enabled = Convert.ToBoolean((caps And Leadtools.Multimedia.PlaySeeking.Forward))
        btnPrev.Enabled = Convert.ToBoolean((caps And Leadtools.Multimedia.PlaySeeking.FrameBackward))
        BtnNext.Enabled = Convert.ToBoolean((caps And Leadtools.Multimedia.PlaySeeking.FrameForward))

    End Sub
    ''' <summary>
    ''' Maps a selection position on the 0..10000 scale to a pixel offset along the trackbar. With
    ''' nSelStart = 5000 and a trackbar 422 wide: ratio 0.5, offset 0.5 × 400 = 200, so the marker's
    ''' x is trkPosition.Left + 210.
    ''' </summary>
    Private Sub UpdateSelectionStartEnd(ByVal nSelStart As Integer, ByVal nSelEnd As Integer)
        ' Update locations of the Set Selection Start/End markers
        Dim selectionRatio As Double
        Dim offset As Integer

        ' A start of 0 hides the start marker, because the selection then begins at the very
        ' beginning.
        If nSelStart > 0 Then
            selectionRatio = nSelStart / 10000.0
            offset = CInt(selectionRatio * (trkPosition.Width - 22))

            PanelSelStart.Location = New Point(trkPosition.Left + 10 + offset, PanelSelStart.Top)
            PanelSelStart.Visible = True
        Else
            PanelSelStart.Visible = False
        End If

        ' The end marker is hidden for negative values and for 10000 or more, that is, when the
        ' selection runs to the end.
        If nSelEnd > -1 AndAlso nSelEnd < 10000 Then
            selectionRatio = nSelEnd / 10000.0
            offset = CInt(selectionRatio * (trkPosition.Width - 22))

            ' Takes its Y from the start marker, so both markers stay on the same row.
            PanelSelEnd.Location = New Point(trkPosition.Left + 10 + offset, PanelSelStart.Top)
            PanelSelEnd.Visible = True
        Else
            PanelSelEnd.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Button clicks always pass True. A host forwarding a press from another viewer calls the
    ''' three-argument overload with False.
    ''' </summary>
    Public Sub BtnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPlay.Click
        BtnPlay_Click(sender, e, True)
    End Sub

    Public Sub BtnPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal _Raise As Boolean)
        Try
            _vPlayCtrl.Run()
            ' Raised only after Run returns. If Run throws, the message is shown and no event is
            ' raised.
            If _Raise Then RaiseEvent _ButtonPress(_ViewerName, "BtnPlay") Else RaiseEvent _ButtonPress_Viewer2(_ViewerName, "BtnPlay")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Event _ButtonPress(ByVal _Viewername As String, ByVal _Button As String)
    ''' <summary>
    ''' Raised instead of _ButtonPress when the press came from the linked viewer (_Raise False), so
    ''' the host does not pass it on again.
    ''' </summary>
    Public Event _ButtonPress_Viewer2(ByVal _Viewername As String, ByVal _Button As String)

    Public Sub BtnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPause.Click
        BtnPause_Click(sender, e, True)
    End Sub

    Public Sub BtnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal _Raise As Boolean)
        Try
            _vPlayCtrl.Pause()
            If _Raise Then RaiseEvent _ButtonPress(_ViewerName, "BtnPause") Else RaiseEvent _ButtonPress_Viewer2(_ViewerName, "BtnPause")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub BtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStop.Click
        BtnStop_Click(sender, e, True)
    End Sub

    Public Sub BtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal _Raise As Boolean)
        Try
            _vPlayCtrl.Stop()
            If _Raise Then RaiseEvent _ButtonPress(_ViewerName, "BtnStop") Else RaiseEvent _ButtonPress_Viewer2(_ViewerName, "BtnStop")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStart.Click
        Try
            ' For file sources this jumps to the marked selection start; DVD and UDP sources go to
            ' the stream start. Failures are ignored.
            If Not bDVDSource AndAlso Not bUDPSource Then
                _vPlayCtrl.SeekSelectionStart()
            Else
                _vPlayCtrl.SeekStart()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Frame stepping is enabled only when SetSeekingButtonsState found the matching frame
    ''' capability. Errors are still caught and shown.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Try
            _vPlayCtrl.PreviousFrame()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Try
            _vPlayCtrl.NextFrame()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BtnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnd.Click
        Try
            _vPlayCtrl.SeekEnd()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BtnSelStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelStart.Click
        Try
            ' Marks the current position. The player then reports the new range through
            ' TrackingSelectionChanged, which moves the markers.
            _vPlayCtrl.MarkSelectionStart()
        Catch
        End Try
    End Sub

    Private Sub btnSelEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelEnd.Click
        Try
            _vPlayCtrl.MarkSelectionEnd()
        Catch
        End Try
    End Sub

    Private Sub BtnRepeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRepeat.CheckedChanged
        ' Unchecked sets PlayCount to 1, a single pass. Checked sets it to 0, the value this
        ' button uses for repeat.
        If BtnRepeat.Checked = False Then
            _vPlayCtrl.PlayCount = 1
        Else
            _vPlayCtrl.PlayCount = 0
        End If
    End Sub

    ''' <summary>
    ''' The location string records which step was running when an exception occurred. Both recorded
    ''' steps end the handler silently, so a failed seek or a failed position read never shows a
    ''' message.
    ''' </summary>
    Private Sub trkPosition_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trkPosition.Scroll
        Dim location As String
        location = Nothing
        Try
            location = "HandleError"
            ' Writes the trackbar value, on the 0..10000 scale, back to the player as a tracking
            ' position.
            _vPlayCtrl.CurrentTrackingPosition = trkPosition.Value
            location = "PositionError"
            sbMain.Panels(SB_POSITION).Text = FormatPosition(_vPlayCtrl.CurrentPosition)
            SetSeekingButtonsState()
            sbMain.Refresh()
        Catch
            If location = "HandleError" Then

            ElseIf location = "PositionError" Then
                ' can't set the position on some sources
                Return
            End If
        End Try
    End Sub
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

    End Sub

    ''' <summary>
    ''' Hides only the transport and repeat buttons. The seek, step, selection and save controls
    ''' stay as the state handlers set them, and the public click overloads can still drive
    ''' playback.
    ''' </summary>
    Public Sub _RemoveButtons()


        BtnPlay.Visible = False
        BtnPause.Visible = False
        BtnStop.Visible = False
        BtnRepeat.Visible = False
    End Sub

End Class
