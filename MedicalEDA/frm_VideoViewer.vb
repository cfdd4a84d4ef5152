''' <summary>
''' Shows one or two video files in UcoVideoViewer controls, optionally linking their playback.
''' _createImageViewer is called with the selected list items and optional demo items, and it
''' decides how many viewers to create, to a maximum of two. With two viewers, they sit side by side
''' under the toolbar, the right one is muted, and Resize keeps them at half the form width each.
''' The visibility of _btn_Videolink_Delete acts as the link flag. While it is visible, play, pause
''' and stop pressed in _viewer1 are forwarded to _viewer2. Pressing a button in _viewer2 unlinks
''' the viewers.
''' </summary>
Public Class frm_VideoViewer
    ''' <summary>
    ''' Number of viewers actually shown (1 or 2). Resize reads it to decide whether a side-by-side
    ''' layout is needed.
    ''' </summary>
    Private xselectedfiles As Integer
    Private xselectedDEMOfiles As Integer
    Private seitenhoehe As Long
    Private seitenbeginn As Long
    Private SelectedFileName As String
    Private selected_File_Name As String
    Private _AllItems As Leadtools.WinForms.RasterImageListItemCollection
    Private _currentviewer As UcoVideoViewer
    Private _viewer1 As UcoVideoViewer
    Private _viewer2 As UcoVideoViewer
    ''' <summary>
    ''' Starts at -1 and becomes 1 on the first button press that passes the link check.
    ''' </summary>
    Private _Viewer_State As Integer = -1

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frm_VideoViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Left = _ConfigIniItemlesen("Pos_Main_Left", False)
            Me.Top = _ConfigIniItemlesen("Pos_Main_Top", False)
        Catch
        End Try
        Me.WindowState = FormWindowState.Maximized
        Sprache_setzen()
    End Sub

    Sub Sprache_setzen()

        Sprache_lesen("VideoViewer_btn_close") : _btn_close.ToolTipText = _BELLATIA_Sprache.Tooltip + " "
        Sprache_lesen("VideoViewer_btn_Videolink") : _btn_Videolink.ToolTipText = _BELLATIA_Sprache.Tooltip + " "
        Sprache_lesen("VideoViewer_btn_Videolink_Delete") : _btn_Videolink_Delete.ToolTipText = _BELLATIA_Sprache.Tooltip + " "

    End Sub

    Sub _createImageViewer(selectedItems As Leadtools.WinForms.RasterImageListItemCollection, AllItems As Leadtools.WinForms.RasterImageListItemCollection, Optional DemoITEMS As Leadtools.WinForms.RasterImageListItemCollection = Nothing)
        On Error Resume Next
        xselectedDEMOfiles = 0
        ' Demo items are added to the selected count, so one selected file plus one demo file also
        ' yields two viewers.
        xselectedfiles = selectedItems.Count
        If IsNothing(DemoITEMS) Then
        Else
            xselectedDEMOfiles = DemoITEMS.Count
        End If
        xselectedfiles += xselectedDEMOfiles
        If xselectedfiles > 2 Then xselectedfiles = 2

        ' Assigned to a Long, so the result is rounded; for example, a form height of 800 with a
        ' toolbar of 25 gives 800 - 62.5 = 737.5, which is stored as 738.
        seitenhoehe = Me.Height - (2.5 * ToolStrip1.Height)
        seitenbeginn = ToolStrip1.Height
        _AllItems = AllItems

        Select Case xselectedfiles
            Case 1
                _viewer1 = New UcoVideoViewer
                Me.Controls.Add(_viewer1)
                _viewer1.Dock = DockStyle.Fill
                _viewer1.BringToFront()

                ' Demo items take precedence: if any exist, the first demo file fills _viewer1 and
                ' is opened with the demo flag True.
                Select Case xselectedDEMOfiles
                    Case 0
                        _viewer1._CreateViewer(ThumNailExtentfernen((selectedItems)(0).FileName), "_viewer1", False)
                    Case > 0
                        _viewer1._CreateViewer(ThumNailExtentfernen((DemoITEMS)(0).FileName), "_viewer1", True)
                End Select

                AddHandler _viewer1._ButtonPress, AddressOf _Viewer_ButtonPress
                AddHandler _viewer1._ButtonPress_Viewer2, AddressOf _Viewer_ButtonPress_Viewer_2

            Case 2
                _viewer1 = New UcoVideoViewer
                _viewer1.Left = 0
                _viewer1.Top = seitenbeginn
                _viewer1.Width = Me.Width / 2
                _viewer1.Height = seitenhoehe
                Me.Controls.Add(_viewer1)
                _viewer1.BringToFront()
                Select Case xselectedDEMOfiles
                    Case 0
                        _viewer1._CreateViewer(ThumNailExtentfernen((selectedItems)(0).FileName), "_viewer1", False)
                    Case > 0
                        _viewer1._CreateViewer(ThumNailExtentfernen((DemoITEMS)(0).FileName), "_viewer1", True)
                End Select
                AddHandler _viewer1._ButtonPress, AddressOf _Viewer_ButtonPress
                AddHandler _viewer1._ButtonPress_Viewer2, AddressOf _Viewer_ButtonPress_Viewer_2

                _viewer2 = New UcoVideoViewer
                _viewer2.Left = Me.Width / 2
                _viewer2.Top = seitenbeginn
                _viewer2.Width = Me.Width / 2
                _viewer2.Height = seitenhoehe
                Me.Controls.Add(_viewer2)
                _viewer2.BringToFront()
                ' Only the left viewer plays sound, so two linked videos do not overlap their
                ' audio.
                _viewer2._Mute(True)
                ' Case 0 shows the second selected file. Case 1 means the demo file is already in
                ' _viewer1, so the first selected file goes here. With two or more demo items, the
                ' second demo file is shown.
                Select Case xselectedDEMOfiles
                    Case 0
                        _viewer2._CreateViewer(ThumNailExtentfernen((selectedItems)(1).FileName), "_viewer2", False)
                    Case 1 : _viewer2._CreateViewer(ThumNailExtentfernen((selectedItems)(0).FileName), "_viewer2", False)
                    Case > 1 : _viewer2._CreateViewer(ThumNailExtentfernen((DemoITEMS)(1).FileName), "_viewer2", True)
                End Select

                AddHandler _viewer2._ButtonPress, AddressOf _Viewer_ButtonPress
                AddHandler _viewer2._ButtonPress_Viewer2, AddressOf _Viewer_ButtonPress_Viewer_2
                ' Showing the unlink button means the two viewers start out linked.
                _btn_Videolink_Delete.Visible = True

        End Select
        _currentviewer = _viewer1

    End Sub

    Private Sub frm_VideoViewer_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        On Error Resume Next
        seitenhoehe = Me.Height - (2.5 * ToolStrip1.Height)
        seitenbeginn = ToolStrip1.Height

        ' Only the two-viewer layout needs manual sizing; a single viewer is docked with Fill and
        ' resizes by itself.
        Select Case xselectedfiles
            Case Is = 2
                _viewer1.Left = 0
                _viewer1.Top = seitenbeginn
                _viewer1.Width = Me.Width / 2
                _viewer1.Height = seitenhoehe

                _viewer2.Left = Me.Width / 2
                _viewer2.Top = seitenbeginn
                _viewer2.Width = Me.Width / 2
                _viewer2.Height = seitenhoehe
        End Select
    End Sub

    Private Sub _btn_close_Click(sender As Object, e As EventArgs) Handles _btn_close.Click
        Me.Close()
    End Sub

    Private Sub _btn_Videolink_Click(sender As Object, e As EventArgs) Handles _btn_Videolink.Click
        ' Swapping which of the two buttons is visible is the whole linking state; no other field
        ' records it.
        _btn_Videolink.Visible = False
        _btn_Videolink_Delete.Visible = True
    End Sub
    Private Sub _btn_Videolink_Delete_Click(sender As Object, e As EventArgs) Handles _btn_Videolink_Delete.Click
        _btn_Videolink.Visible = True
        _btn_Videolink_Delete.Visible = False
    End Sub

    Private Sub _Viewer_ButtonPress(_Viewername As String, _Button As String)
        On Error Resume Next
        ' When unlinked, button presses are ignored completely.
        If _btn_Videolink_Delete.Visible = False Then Exit Sub
        If _Viewer_State = -1 Then _Viewer_State = 1
        Select Case _Button
            Case "BtnPlay"
                ' Only presses in _viewer1 are mirrored onto _viewer2; the reverse direction is
                ' not forwarded.
                If _Viewername = "_viewer1" Then
                    _viewer2.BtnPlay_Click(Me, Nothing, False)
                End If
            Case "BtnPause"
                If _Viewername = "_viewer1" Then
                    _viewer2.BtnPause_Click(Me, Nothing, False)
                End If
            Case "BtnStop"
                If _Viewername = "_viewer1" Then
                    _viewer2.BtnStop_Click(Me, Nothing, False)
                End If

        End Select
        ' Any press in _viewer2 while linked clicks the unlink button, so controlling the right
        ' video alone breaks the link.
        If _Viewername = "_viewer2" And _btn_Videolink_Delete.Visible Then
            _btn_Videolink_Delete.PerformClick()
        End If
    End Sub

    Private Sub _Viewer_ButtonPress_Viewer_2(_Viewername As String, _Button As String)

    End Sub
End Class
