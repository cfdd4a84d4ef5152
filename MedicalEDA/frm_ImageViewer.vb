' Shows one, two or four pictures at once in LEADTOOLS viewers held by UcoImageViewer panels, and
' lets the user zoom, page, rotate, flip, crop, adjust brightness, contrast and gamma, copy,
' delete and step through a file list. _createImageViewer must run first: it builds the panels,
' wires their events back to this form and sets _currentviewer, which the toolbar and menu image
' actions then work on. Clicking a panel makes it current, and the prev/next buttons move only
' that panel through _AllItems via _Pic_Scroll1 before reloading it. Edits set the shared
' _Viewer_Image_Change flag in _BELLATIA_Main_Config, which PictNavigation and FormClosing check
' before offering _saveproz.
Imports System.IO
Imports Leadtools.Codecs
Imports Leadtools.WinForms
Imports Leadtools
Imports Leadtools.Drawing
Imports Leadtools.ImageProcessing
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.ImageProcessing.Core

Public Class frm_ImageViewer
    ''' <summary>
    ''' xselectedfiles holds the number of panels laid out, which is selected plus demo items capped
    ''' at 4. xselectedDEMOfiles holds how many of those come from the demo collection; demo items
    ''' fill the first panels.
    ''' </summary>
    Private xselectedfiles, xselectedDEMOfiles As Integer
    ''' <summary>
    ''' seitenhoehe is the form height less two and a half toolbar heights, the height shared by the
    ''' panel rows. seitenbeginn is the toolbar height, the Y where the first row starts. Both are
    ''' recomputed on every resize and layout.
    ''' </summary>
    Private seitenhoehe As Long
    Private seitenbeginn As Long
    ''' <summary>
    ''' SelectedFileName only carries the thumbnail path to the info form. selected_File_Name is
    ''' written by the scroll routines with the file to load next and is read by PictNavigation.
    ''' </summary>
    Private SelectedFileName As String
    Private selected_File_Name As String

    ''' <summary>
    ''' There are up to four panels, and which ones exist depends on xselectedfiles. _currentviewer
    ''' points at one of them and is the target of the image actions, so it must be set before any
    ''' of them run.
    ''' </summary>
    Dim _viewer1 As UcoImageViewer
    Dim _viewer2 As UcoImageViewer
    Dim _viewer3 As UcoImageViewer
    Dim _viewer4 As UcoImageViewer
    Dim _currentviewer As UcoImageViewer
    ''' <summary>
    ''' This is the full list being navigated. Its file names, passed through ThumNailExtentfernen,
    ''' are compared with the viewers' Tag paths to find positions.
    ''' </summary>
    Private _AllItems As RasterImageListItemCollection

    ''' <summary>
    ''' btn_Resize toggles this flag. While it is true, pointer moves over the panels drag the split
    ''' handle, and the handle's MouseMove re-lays the panels.
    ''' </summary>
    Private pic_resize As Boolean
    ''' <summary>
    ''' These bounds apply to every zoom change. For example, 10 × 1.2 = 12 becomes 11, and 0.01 /
    ''' 1.2 ≈ 0.0083 becomes 0.009.
    ''' </summary>
    Private Const _minScaleFactor As Single = 0.009
    Private Const _maxScaleFactor As Single = 11.0

    ''' <summary>
    ''' When PictCurSave is true, each edit saves at once. When it is false, edits only raise
    ''' _Viewer_Image_Change, and the user is asked before navigating or closing.
    ''' </summary>
    Dim PictCurSave As Boolean = False
    ''' <summary>
    ''' This is 1, 2 or 4, since a three-file selection still builds four panels. It selects the
    ''' branch taken in PictNavigation.
    ''' </summary>
    Dim _AnzahlViewer As Integer = 0

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Commands run on the floating selection when one is visible, and otherwise on the whole
    ''' picture. The setter writes back to the same target and ignores Nothing, so the viewer keeps
    ''' its current picture in that case.
    ''' </summary>
    Private Property ImageToRun() As RasterImage
        Get
            Dim _viewer As RasterImageViewer = New RasterImageViewer
            _viewer = _currentviewer._viewer
            If ((_viewer.FloaterImage IsNot Nothing) AndAlso _viewer.FloaterVisible) Then
                Return _viewer.FloaterImage
            Else
                Return _viewer.Image
            End If
        End Get

        Set(ByVal value As RasterImage)
            If (value IsNot Nothing) Then
                Dim _viewer As RasterImageViewer = New RasterImageViewer
                _viewer = _currentviewer._viewer
                If ((_viewer.FloaterImage IsNot Nothing) AndAlso _viewer.FloaterVisible) Then
                    _viewer.FloaterImage = value
                Else
                    _viewer.Image = value
                End If
            End If
        End Set
    End Property

    Private Sub frm_ImageViewer_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub frm_ImageViewer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        _BELLATIA_Main_Config._IsImageViewerState = 2
    End Sub

    Private Sub frm_ImageViewer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        ' The user is asked only when edits are pending and PictCurSave is false. Answering No
        ' closes without saving and leaves the change flag as it is.
        If PictCurSave = False And _BELLATIA_Main_Config._Viewer_Image_Change = True Then
            Sprache_lesen("EDAViewer_PictSave")
            If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
                Call _saveproz()
            End If
        End If
    End Sub

    Private Sub frm_ImageViewer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' KeyData includes modifiers, so Shift+Left does not match here. KeyCode ignores
        ' modifiers, so Ctrl+L still steps back. Delete goes through btn_delete so that its
        ' confirmation runs.
        If e.KeyData = Keys.Delete Then
            btn_delete.PerformClick()
        End If
        If e.KeyData = Keys.Left Then
            btn_prev.PerformClick()
        End If
        If e.KeyData = Keys.Right Then
            btn_next.PerformClick()
        End If
        If e.KeyCode = Keys.L Then
            btn_prev.PerformClick()
        End If
        If e.KeyCode = Keys.R Then
            btn_next.PerformClick()
        End If
        If e.KeyCode = Keys.M Then
            Me.Close()
        End If

    End Sub

    Private Sub frm_ImageViewer_Leave(sender As Object, e As EventArgs) Handles Me.Leave


    End Sub

    Private Sub frm_ImageViewer_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Restores the stored position. A missing or unreadable entry is caught and the current
        ' position is kept. The form is maximised right after regardless.
        Try
            Dim lef As Integer = Me.Left
            lef = _ConfigIniItemlesen("Pos_Main_Left", False)
            Me.Left = lef
            Dim tp As Integer = Me.Top
            tp = _ConfigIniItemlesen("Pos_Main_Top", False)
            Me.Top = tp
        Catch
        End Try

        Me.WindowState = FormWindowState.Maximized

        ' The split handle starts in the off state, with the matching image from ImageList1.
        pic_resize = False
        btn_Resize.Image = ImageList1.Images("off")

        'übersetzungen starten
        Call Sprache_setzen()
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Lets a panel forward a key as text. Only "DELETE" is acted on, and it goes through
    ''' btn_delete so the confirmation still appears.
    ''' </summary>
    Sub _viewer_keypress(_keycode As String)
        If _keycode = "DELETE" Then
            btn_delete.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Builds the panel layout for the selection and must run before the form is used. Demo items
    ''' fill the first panels and entries from BELLATIA_SelFileListBox fill the rest. For example,
    ''' one demo item in a total of three gives viewer1 DemoITEMS(0), viewer2 list entry 0, viewer3
    ''' list entry 1, and an empty viewer4. The last argument of _CreateViewer is True only for demo
    ''' items. With a total of zero no case matches and no panel is built.
    ''' </summary>
    Sub _createImageViewer(selectedItems As RasterImageListItemCollection, AllItems As RasterImageListItemCollection, Optional DemoITEMS As RasterImageListItemCollection = Nothing)
        ' On Error Resume Next lets the layout continue past any step that fails, such as reading
        ' a list entry that is not there.
        On Error Resume Next
        xselectedDEMOfiles = 0
        xselectedfiles = selectedItems.Count
        If IsNothing(DemoITEMS) Then
        Else
            xselectedDEMOfiles = DemoITEMS.Count
        End If
        ' Holds up to the first four list entries that are not "UNSELECT", in list order. Unused
        ' slots stay empty strings.
        Dim bibinZwischenablage(3) As String
        bibinZwischenablage(0) = ""
        bibinZwischenablage(1) = ""
        bibinZwischenablage(2) = ""
        bibinZwischenablage(3) = ""
        Dim i As Integer = 0
        For Each Statuswert In BELLATIA_SelFileListBox.Items
            If Statuswert <> "UNSELECT" And i < 4 Then
                bibinZwischenablage(i) = Statuswert
                i = i + 1
            End If
        Next

        ' The panel count is the demo count plus the selected count, capped at four. For example,
        ' 3 + 2 gives 4, and the fifth file gets no panel.
        xselectedfiles = xselectedfiles + xselectedDEMOfiles
        If xselectedfiles > 4 Then
            xselectedfiles = 4
        End If
        ' Example: a form height of 1000 and a toolbar height of 40 give seitenhoehe 900, with
        ' rows starting at Y 40.
        seitenhoehe = (Me.Height - (2.5 * ToolStrip1.Height))
        seitenbeginn = ToolStrip1.Height
        _AllItems = AllItems
        Select Case xselectedfiles
            Case 1
                ' Single file: one docked panel fills the form, and the prev/next side buttons are
                ' each 5% of the form width.
                btn_next2.Width = Me.Width * 0.05
                btn_perv2.Width = btn_next2.Width
                btn_next2.Visible = True
                btn_perv2.Visible = True
                _viewer1 = New UcoImageViewer
                Me.Controls.Add(_viewer1)
                _viewer1.Dock = DockStyle.Fill
                _viewer1.BringToFront()
                Select Case xselectedDEMOfiles
                    Case 0
                        Call _viewer1._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(0)), "_viewer1", False)
                    Case 1, 2, 3, 4
                        Call _viewer1._CreateViewer(ThumNailExtentfernen(DemoITEMS(0).FileName), "_viewer1", True)
                End Select

                AddHandler _viewer1._doubleclick, AddressOf _viewer_doubleclick
                AddHandler _viewer1._keydown, AddressOf _viewer_keydown
                AddHandler _viewer1._MouseMove, AddressOf _viewer_MouseMove
                AddHandler _viewer1._MouseClick, AddressOf _viewer_MouseClick
                ' Only the single-panel layout subscribes to _ImageLoadet.
                AddHandler _viewer1._ImageLoadet, AddressOf _viewer_ImageLoadet
                _AnzahlViewer = 1
            Case 2
                ' Two files: two panels side by side, each half the form width and seitenhoehe
                ' tall.
                btn_next2.Visible = False
                btn_perv2.Visible = False
                _viewer1 = New UcoImageViewer
                _viewer1.Left = 0
                _viewer1.Top = seitenbeginn
                _viewer1.Width = Me.Width / 2
                _viewer1.Height = seitenhoehe
                Me.Controls.Add(_viewer1)
                _viewer1.BringToFront()
                Select Case xselectedDEMOfiles
                    Case 0
                        Call _viewer1._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(0)), "_viewer1", False)
                    Case 1, 2, 3, 4
                        Call _viewer1._CreateViewer(ThumNailExtentfernen(DemoITEMS(0).FileName), "_viewer1", True)
                End Select
                AddHandler _viewer1._doubleclick, AddressOf _viewer_doubleclick
                AddHandler _viewer1._keydown, AddressOf _viewer_keydown
                AddHandler _viewer1._MouseMove, AddressOf _viewer_MouseMove
                AddHandler _viewer1._MouseClick, AddressOf _viewer_MouseClick

                _viewer2 = New UcoImageViewer
                _viewer2.Left = Me.Width / 2
                _viewer2.Top = seitenbeginn
                _viewer2.Width = Me.Width / 2
                _viewer2.Height = seitenhoehe
                Me.Controls.Add(_viewer2)
                _viewer2.BringToFront()
                Select Case xselectedDEMOfiles
                    Case 0
                        Call _viewer2._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(1)), "_viewer2", False)
                    Case 1
                        Call _viewer2._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(0)), "_viewer2", False)
                    Case 2, 3, 4
                        Call _viewer2._CreateViewer(ThumNailExtentfernen(DemoITEMS(1).FileName), "_viewer2", True)
                End Select

                AddHandler _viewer2._doubleclick, AddressOf _viewer_doubleclick
                AddHandler _viewer2._keydown, AddressOf _viewer_keydown
                AddHandler _viewer2._MouseMove, AddressOf _viewer_MouseMove
                AddHandler _viewer2._MouseClick, AddressOf _viewer_MouseClick

                ' Centres the split handle on the seam between the two panels, halfway down the
                ' row. With the example sizes its top is 450 − h/2 + 40.
                btn_Resize.Top = CInt((_viewer2.Height / 2) - (btn_Resize.Height / 2) + seitenbeginn)
                btn_Resize.Left = CInt(_viewer2.Left - (btn_Resize.Width / 2))
                btn_Resize.Visible = True
                btn_Resize.BringToFront()
                _AnzahlViewer = 2

            ' Three and four files share a 2×2 grid of half-width, half-height panels. With three
            ' files, viewer4 is created with no file so the grid stays complete.
            Case 3, 4
                btn_next2.Visible = False
                btn_perv2.Visible = False
                _viewer1 = New UcoImageViewer
                _viewer1.Left = 0
                _viewer1.Top = seitenbeginn
                _viewer1.Width = Me.Width / 2
                _viewer1.Height = seitenhoehe / 2
                Me.Controls.Add(_viewer1)
                _viewer1.BringToFront()
                Select Case xselectedDEMOfiles
                    Case 0
                        Call _viewer1._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(0)), "_viewer1", False)
                    Case 1, 2, 3, 4
                        Call _viewer1._CreateViewer(ThumNailExtentfernen(DemoITEMS(0).FileName), "_viewer1", True)
                End Select
                AddHandler _viewer1._doubleclick, AddressOf _viewer_doubleclick
                AddHandler _viewer1._keydown, AddressOf _viewer_keydown
                AddHandler _viewer1._MouseMove, AddressOf _viewer_MouseMove
                AddHandler _viewer1._MouseClick, AddressOf _viewer_MouseClick

                _viewer2 = New UcoImageViewer
                _viewer2.Left = Me.Width / 2
                _viewer2.Top = seitenbeginn
                _viewer2.Width = Me.Width / 2
                _viewer2.Height = seitenhoehe / 2
                Me.Controls.Add(_viewer2)
                _viewer2.BringToFront()
                Select Case xselectedDEMOfiles
                    Case 0
                        Call _viewer2._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(1)), "_viewer2", False)
                    Case 1
                        Call _viewer2._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(0)), "_viewer2", False)
                    Case 2, 3, 4
                        Call _viewer2._CreateViewer(ThumNailExtentfernen(DemoITEMS(1).FileName), "_viewer2", True)
                End Select
                AddHandler _viewer2._doubleclick, AddressOf _viewer_doubleclick
                AddHandler _viewer2._keydown, AddressOf _viewer_keydown
                AddHandler _viewer2._MouseMove, AddressOf _viewer_MouseMove
                AddHandler _viewer2._MouseClick, AddressOf _viewer_MouseClick

                _viewer3 = New UcoImageViewer
                _viewer3.Left = 0
                ' The bottom row starts where the top row ends. With the example sizes that is 40
                ' + 450 = 490.
                _viewer3.Top = _viewer1.Top + _viewer1.Height
                _viewer3.Width = Me.Width / 2
                _viewer3.Height = seitenhoehe / 2
                Me.Controls.Add(_viewer3)
                _viewer3.BringToFront()
                Select Case xselectedDEMOfiles
                    Case 0
                        Call _viewer3._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(2)), "_viewer3", False)
                    Case 1
                        Call _viewer3._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(1)), "_viewer3", False)
                    Case 2
                        Call _viewer3._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(0)), "_viewer3", False)
                    Case 3, 4
                        Call _viewer3._CreateViewer(ThumNailExtentfernen(DemoITEMS(2).FileName), "_viewer3", True)
                End Select
                AddHandler _viewer3._doubleclick, AddressOf _viewer_doubleclick
                AddHandler _viewer3._keydown, AddressOf _viewer_keydown
                AddHandler _viewer3._MouseMove, AddressOf _viewer_MouseMove
                AddHandler _viewer3._MouseClick, AddressOf _viewer_MouseClick


                _viewer4 = New UcoImageViewer
                _viewer4.Left = Me.Width / 2
                _viewer4.Top = _viewer3.Top
                _viewer4.Width = Me.Width / 2
                _viewer4.Height = seitenhoehe / 2
                Me.Controls.Add(_viewer4)
                _viewer4.BringToFront()
                ' Demo items take the lower panel numbers, so the list index for viewer4 drops by
                ' one for each demo item. With no demos it takes entry 3; with three demos it
                ' takes entry 0.
                If xselectedfiles >= 4 Then
                    Select Case xselectedDEMOfiles
                        Case 0
                            Call _viewer4._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(3)), "_viewer4", False)
                        Case 1
                            Call _viewer4._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(2)), "_viewer4", False)
                        Case 2
                            Call _viewer4._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(1)), "_viewer4", False)
                        Case 3
                            Call _viewer4._CreateViewer(ThumNailExtentfernen(bibinZwischenablage(0)), "_viewer4", False)
                        Case 4
                            Call _viewer4._CreateViewer(ThumNailExtentfernen(DemoITEMS(3).FileName), "_viewer4", True)
                    End Select
                Else
                    Call _viewer4._CreateViewer("", "_viewer4", False)
                End If
                AddHandler _viewer4._doubleclick, AddressOf _viewer_doubleclick
                AddHandler _viewer4._keydown, AddressOf _viewer_keydown
                AddHandler _viewer4._MouseMove, AddressOf _viewer_MouseMove
                AddHandler _viewer4._MouseClick, AddressOf _viewer_MouseClick

                ' Places the handle where both seams cross. Its top sits at viewer2's bottom edge,
                ' 450 − h/2 + 40 in the example, and its left sits at the vertical seam.
                btn_Resize.Top = CInt(_viewer2.Height - (btn_Resize.Height / 2) + seitenbeginn)
                btn_Resize.Left = CInt(_viewer2.Left - (btn_Resize.Width / 2))
                btn_Resize.Visible = True
                btn_Resize.BringToFront()
                _AnzahlViewer = 4

        End Select

        ' The first panel starts as the target of the image actions, and the page controls are set
        ' from its image.
        _currentviewer = _viewer1

        Call _InfoPages()

        ' Keeps the side buttons above the panels that were just added.
        btn_next2.BringToFront()
        btn_perv2.BringToFront()
    End Sub

    ''' <summary>
    ''' Sprache_lesen fills the one shared _BELLATIA_Sprache holder. Each lookup must therefore come
    ''' directly before the Text or Tooltip it feeds; reordering would give a control the previous
    ''' key's text.
    ''' </summary>
    Public Sub Sprache_setzen()
        Sprache_lesen("EDAViewer_btn_close")
        _btn_close.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_btn_clipboard")
        btn_clipboard.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_ZooPM")
        tbtn_ZooPM.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_Zoomin")
        tbtn_Zoomin.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_Zoomout")
        tbtn_Zoomout.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_ZoomW")
        tbtn_ZoomW.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_ZoomMax")
        tbtn_ZoomMax.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_ZoomX")
        tbtn_ZoomX.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_Imagerotate")
        tbtn_Imagerotate.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_Info")
        tbtn_Info.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_btn_ifo")
        btn_info.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_btn_prev")
        btn_prev.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_btn_next")
        btn_next.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_btn_delete")
        btn_delete.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_HelligkeitToolStripMenuItem")
        HelligkeitToolStripMenuItem.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAViewer_KontrastToolStripMenuItem")
        KontrastToolStripMenuItem.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAViewer_GammakorrekturToolStripMenuItem")
        GammakorrekturToolStripMenuItem.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAViewer_SpiegelnToolStripMenuItem")
        SpiegelnToolStripMenuItem.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAViewer_tbtn_Page1")
        tbtn_Page1.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_Page2")
        tbtn_Page2.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAViewer_tbtn_Imagetrim")
        tbtn_Imagetrim.ToolTipText = _BELLATIA_Sprache.Tooltip

    End Sub


    ''' <summary>
    ''' Shows the page buttons and the "page / count" label only for multi-page images, e.g. "2 / 5"
    ''' on page 2 of 5. Single-page images hide them.
    ''' </summary>
    Private Sub _InfoPages()
        If _currentviewer._viewer.Image.PageCount > 1 Then
            tbtn_Page1.Visible = True
            tbtn_Page2.Visible = True
            lblPage.Visible = True
            ToolStripSeparator4.Visible = True
            lblPage.Text = _currentviewer._viewer.Image.Page & " / " & _currentviewer._viewer.Image.PageCount

        Else
            tbtn_Page1.Visible = False
            tbtn_Page2.Visible = False
            lblPage.Visible = False
            ToolStripSeparator4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Re-lays the panels with the same sizes as _createImageViewer, which discards any split the
    ''' user dragged by hand. A minimised window returns early and leaves the layout as it was.
    ''' </summary>
    Private Sub frm_ImageViewer_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        On Error Resume Next
        seitenhoehe = (Me.Height - (2.5 * ToolStrip1.Height))
        seitenbeginn = ToolStrip1.Height
        Select Case xselectedfiles
            Case 1
                ' The single panel is docked, so only the side buttons need new widths.
                btn_next2.Width = Me.Width * 0.05
                btn_perv2.Width = btn_next2.Width
            Case 2
                _viewer1.Left = 0
                _viewer1.Top = seitenbeginn
                _viewer1.Width = Me.Width / 2
                _viewer1.Height = seitenhoehe

                _viewer2.Left = Me.Width / 2
                _viewer2.Top = seitenbeginn
                _viewer2.Width = Me.Width / 2
                _viewer2.Height = seitenhoehe
                btn_Resize.Top = CInt((_viewer2.Height / 2) - (btn_Resize.Height / 2) + seitenbeginn)
                btn_Resize.Left = CInt(_viewer2.Left - (btn_Resize.Width / 2))
                btn_Resize.Visible = True
                btn_Resize.BringToFront()

            Case 3, 4

                _viewer1.Left = 0
                _viewer1.Top = seitenbeginn
                _viewer1.Width = Me.Width / 2
                _viewer1.Height = seitenhoehe / 2

                _viewer2.Left = Me.Width / 2
                _viewer2.Top = seitenbeginn
                _viewer2.Width = Me.Width / 2
                _viewer2.Height = seitenhoehe / 2

                _viewer3.Left = 0
                _viewer3.Top = _viewer1.Top + _viewer1.Height
                _viewer3.Width = Me.Width / 2
                _viewer3.Height = seitenhoehe / 2

                _viewer4.Left = Me.Width / 2
                _viewer4.Top = _viewer3.Top
                _viewer4.Width = Me.Width / 2
                _viewer4.Height = seitenhoehe / 2

                btn_Resize.Top = CInt(_viewer2.Height - (btn_Resize.Height / 2) + seitenbeginn)
                btn_Resize.Left = CInt(_viewer2.Left - (btn_Resize.Width / 2))

                btn_Resize.Visible = True
                btn_Resize.BringToFront()

        End Select

    End Sub

    ''' <summary>
    ''' Toggles drag mode and its on/off picture, then calls _MakeCurrentViewer(False) on every
    ''' panel. _currentviewer itself is not changed here.
    ''' </summary>
    Private Sub btn_Resize_Click(sender As Object, e As EventArgs) Handles btn_Resize.Click
        If pic_resize = False Then
            pic_resize = True
            btn_Resize.Image = ImageList1.Images("on")
        Else
            pic_resize = False
            btn_Resize.Image = ImageList1.Images("off")
        End If
        Select Case xselectedfiles
            Case 1
            Case 2
                _viewer1._MakeCurrentViewer(False)
                _viewer2._MakeCurrentViewer(False)
            Case 3, 4
                _viewer1._MakeCurrentViewer(False)
                _viewer2._MakeCurrentViewer(False)
                _viewer3._MakeCurrentViewer(False)
                _viewer4._MakeCurrentViewer(False)
        End Select
    End Sub

    ''' <summary>
    ''' In resize mode the split follows the handle's centre. The left column gets that X as its
    ''' width and the right column the rest. The top row reaches down to that Y, and the bottom
    ''' row fills down to seitenhoehe.
    ''' </summary>
    Private Sub btn_Resize_MouseMove(sender As Object, e As MouseEventArgs) Handles btn_Resize.MouseMove
        On Error Resume Next
        If pic_resize = False Then
            Exit Sub
        End If
        seitenhoehe = (Me.Height - (2.5 * ToolStrip1.Height))
        ' Worked example: a handle with Left 600, Width 20, Top 480 and Height 20 puts the seam at
        ' X 610 and Y 490. The top panels become 490 − 40 = 450 tall, and the bottom panels start
        ' at 490 and are seitenhoehe − 490 tall.
        Select Case xselectedfiles
            Case 2
                _viewer1.Left = 0
                _viewer1.Width = btn_Resize.Left + (btn_Resize.Width / 2)

                _viewer2.Width = Me.Width - (btn_Resize.Left + (btn_Resize.Width / 2))
                _viewer2.Left = btn_Resize.Left + (btn_Resize.Width / 2)
            Case 3, 4
                _viewer1.Left = 0
                _viewer1.Width = btn_Resize.Left + (btn_Resize.Width / 2)
                _viewer1.Height = btn_Resize.Top + (btn_Resize.Height / 2) - seitenbeginn

                _viewer2.Width = Me.Width - (btn_Resize.Left + (btn_Resize.Width / 2))
                _viewer2.Left = btn_Resize.Left + (btn_Resize.Width / 2)
                _viewer2.Height = btn_Resize.Top + (btn_Resize.Height / 2) - seitenbeginn

                _viewer3.Left = 0
                _viewer3.Width = btn_Resize.Left + (btn_Resize.Width / 2)
                _viewer3.Top = btn_Resize.Top + (btn_Resize.Height / 2)
                _viewer3.Height = seitenhoehe - _viewer3.Top

                _viewer4.Width = Me.Width - (btn_Resize.Left + (btn_Resize.Width / 2))
                _viewer4.Left = btn_Resize.Left + (btn_Resize.Width / 2)
                _viewer4.Top = btn_Resize.Top + (btn_Resize.Height / 2)
                _viewer4.Height = seitenhoehe - _viewer4.Top
        End Select
        ' Repaints at once so the panels follow the drag.
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Panels report the pointer in their own coordinates. Adding the panel's offset converts it to
    ''' form coordinates and centres the handle under the pointer. For the right column the X offset
    ''' is viewer1's width, which equals the right column's left edge because the columns touch.
    ''' Case Else covers viewer1 and any other name, and uses X offset 0.
    ''' </summary>
    Public Sub _viewer_MouseMove(_ViewerName As String, e As MouseEventArgs)
        If pic_resize = True Then
            Select Case _ViewerName
                Case "_viewer2"
                    btn_Resize.Left = _viewer1.Width + e.X - (btn_Resize.Width / 2)
                    btn_Resize.Top = _viewer2.Top + e.Y - (btn_Resize.Height / 2)
                Case "_viewer3"
                    btn_Resize.Left = e.X - (btn_Resize.Width / 2)
                    btn_Resize.Top = _viewer3.Top + e.Y - (btn_Resize.Height / 2)
                Case "_viewer4"
                    btn_Resize.Left = _viewer1.Width + e.X - (btn_Resize.Width / 2)
                    btn_Resize.Top = _viewer4.Top + e.Y - (btn_Resize.Height / 2)
                Case Else
                    btn_Resize.Left = e.X - (btn_Resize.Width / 2)
                    btn_Resize.Top = _viewer1.Top + e.Y - (btn_Resize.Height / 2)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Calls _MakeCurrentViewer(False) on all panels, then sets the clicked one as _currentviewer.
    ''' In the single layout the panel becomes current without _MakeCurrentViewer(True). An unknown
    ''' name leaves _currentviewer unchanged. The page controls are then refreshed for whichever
    ''' panel is current.
    ''' </summary>
    Public Sub _viewer_MouseClick(_ViewerName As String, e As MouseEventArgs)
        On Error Resume Next
        Select Case xselectedfiles
            Case 1
            Case 2
                _viewer1._MakeCurrentViewer(False)
                _viewer2._MakeCurrentViewer(False)
            Case 3, 4
                _viewer1._MakeCurrentViewer(False)
                _viewer2._MakeCurrentViewer(False)
                _viewer3._MakeCurrentViewer(False)
                _viewer4._MakeCurrentViewer(False)
        End Select
        Select Case _ViewerName
            Case "_viewer1"
                _currentviewer = _viewer1
                If xselectedfiles > 1 Then
                    _viewer1._MakeCurrentViewer(True)
                End If
            Case "_viewer2"
                _currentviewer = _viewer2
                _viewer2._MakeCurrentViewer(True)
            Case "_viewer3"
                _currentviewer = _viewer3
                _viewer3._MakeCurrentViewer(True)
            Case "_viewer4"
                _currentviewer = _viewer4
                _viewer4._MakeCurrentViewer(True)
        End Select
        _InfoPages()

    End Sub

    Public Sub _viewer_keydown(_ViewerName As String, e As KeyEventArgs)

    End Sub

    Public Sub _viewer_doubleclick(_ViewerName As String, e As EventArgs)

    End Sub
    Public Sub _viewer_PostImagePaint(_ViewerName As String, e As PaintEventArgs)


    End Sub
    Public Sub _viewer_ImageLoadet(_ViewerName As String)

    End Sub



    Private Sub _btn_close_Click(sender As Object, e As EventArgs) Handles _btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_clipboard_Click(sender As Object, e As EventArgs) Handles btn_clipboard.Click

        Try
            ' The region is emptied first, so no earlier selection limits the copy or travels with
            ' it.
            _currentviewer._viewer.Image.MakeRegionEmpty()
            RasterClipboard.Copy(Me, _currentviewer._viewer.Image, RasterClipboardCopyFlags.Empty Or RasterClipboardCopyFlags.Dib Or RasterClipboardCopyFlags.Palette Or RasterClipboardCopyFlags.Region)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' The mode value 8 is cast directly to RasterViewerInteractiveMode, after any pending
    ''' selection is cleared.
    ''' </summary>
    Private Sub tbtn_ZooPM_Click(sender As Object, e As EventArgs) Handles tbtn_ZooPM.Click
        Try
            _currentviewer._viewer.Image.MakeRegionEmpty()
            _currentviewer._viewer.InteractiveMode = CType(8, RasterViewerInteractiveMode)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each click multiplies the scale by 1.2 and clamps it, e.g. 1.0 → 1.2 → 1.44. Pan mode lets
    ''' the user drag the enlarged picture.
    ''' </summary>
    Private Sub tbtn_Zoomin_Click(sender As Object, e As EventArgs) Handles tbtn_Zoomin.Click
        Dim factor As Double = _currentviewer._viewer.ScaleFactor
        factor = factor * 1.2
        Try
            _currentviewer._viewer.InteractiveMode = RasterViewerInteractiveMode.Pan
            _currentviewer._viewer.Image.MakeRegionEmpty()
            _currentviewer._viewer.ScaleFactor = Math.Max(_minScaleFactor, Math.Min(_maxScaleFactor, factor))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Divides by 1.2, the inverse of zooming in, so zooming in then out returns to the same scale
    ''' unless a clamp cut in.
    ''' </summary>
    Private Sub tbtn_Zoomout_Click(sender As Object, e As EventArgs) Handles tbtn_Zoomout.Click
        Dim factor As Double = _currentviewer._viewer.ScaleFactor
        factor = factor / 1.2

        Try
            _currentviewer._viewer.InteractiveMode = RasterViewerInteractiveMode.Pan
            _currentviewer._viewer.Image.MakeRegionEmpty()
            _currentviewer._viewer.ScaleFactor = Math.Max(_minScaleFactor, Math.Min(_maxScaleFactor, factor))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Actual size: Normal size mode with scale 1. The factor read from the viewer is replaced at
    ''' once.
    ''' </summary>
    Private Sub tbtn_ZoomX_Click(sender As Object, e As EventArgs) Handles tbtn_ZoomX.Click
        Dim factor As Double = _currentviewer._viewer.ScaleFactor
        factor = 1

        Try
            _currentviewer._viewer.SizeMode = RasterPaintSizeMode.Normal
            _currentviewer._viewer.InteractiveMode = RasterViewerInteractiveMode.Pan
            _currentviewer._viewer.Image.MakeRegionEmpty()
            _currentviewer._viewer.ScaleFactor = Math.Max(_minScaleFactor, Math.Min(_maxScaleFactor, factor))

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Steps one page back. On Error Resume Next passes over any error from setting Page, and the
    ''' label is refreshed either way.
    ''' </summary>
    Private Sub tbtn_Page1_Click(sender As Object, e As EventArgs) Handles tbtn_Page1.Click
        On Error Resume Next
        _currentviewer._viewer.Image.MakeRegionEmpty()
        _currentviewer._viewer.Image.Page -= 1
        Call _InfoPages()
    End Sub

    ''' <summary>
    ''' Steps one page forward, handling errors the same way as the step back.
    ''' </summary>
    Private Sub tbtn_Page2_Click(sender As Object, e As EventArgs) Handles tbtn_Page2.Click
        On Error Resume Next
        _currentviewer._viewer.Image.MakeRegionEmpty()
        _currentviewer._viewer.Image.Page += 1
        Call _InfoPages()
    End Sub


    ''' <summary>
    ''' Shows the image properties dialog for the current panel's image, owned by this form, and
    ''' disposes it once it closes.
    ''' </summary>
    Private Sub tbtn_Info_Click(sender As Object, e As EventArgs) Handles tbtn_Info.Click
        Dim _viewer As RasterImageViewer = New RasterImageViewer
        Dim diag As MainDemo.ImageInformationDialog
        Dim currentfileName As String = Nothing
        _currentviewer._viewer.Image.MakeRegionEmpty()
        _viewer = _currentviewer._viewer
        currentfileName = _currentviewer._viewer.Tag
        diag = New MainDemo.ImageInformationDialog
        diag.Image = _viewer.Image
        diag.ShowDialog(Me)
        diag.Dispose()

    End Sub

    ''' <summary>
    ''' Saves the current panel's image. When BildanederungOrig is False, the file at Tag is
    ''' overwritten, its creation and write times are put back, and its ".small" companion is
    ''' deleted. Otherwise the edit goes to a new numbered file beside the original, and the
    ''' original stays untouched.
    ''' </summary>
    Private Sub _saveproz()
        On Error Resume Next

        Dim PicInfo_File As FileInfo
        Dim NEUPicInfo_File As FileInfo
        Dim mysecond As Integer
        Dim myString As String
        Dim collectstring As String = ""
        Dim zwstring As String = ""
        Dim CRDate As String = ""
        Dim LWTDate As String = ""


        ' The times are read before the save because writing the file would change them.
        If _BELLATIA_Main_Config.BildanederungOrig = False Then
            PicInfo_File = New FileInfo(_currentviewer._viewer.Tag)
            CRDate = PicInfo_File.CreationTime
            LWTDate = PicInfo_File.LastWriteTime
            PicInfo_File = Nothing
            Call _saveimage(_currentviewer._viewer.Image, _currentviewer._viewer.Tag)
            NEUPicInfo_File = New FileInfo(_currentviewer._viewer.Tag)
            NEUPicInfo_File.CreationTime = CRDate
            NEUPicInfo_File.LastWriteTime = LWTDate
            NEUPicInfo_File.LastAccessTime = Now()

            NEUPicInfo_File = Nothing

            NEUPicInfo_File = New FileInfo(_currentviewer._viewer.Tag & ".small")
            NEUPicInfo_File.Delete()
            NEUPicInfo_File = Nothing
        Else
            mysecond = 0
            mysecond = Now.Second
            myString = ""
            myString = myString & fill0(Now.Year.ToString, 4)
            myString = myString & fill0(Now.Month.ToString, 2)
            myString = myString & fill0(Now.Day.ToString, 2)
            myString = myString & "-"
            myString = myString & fill0(Now.Hour.ToString, 2)
            myString = myString & fill0(Now.Minute.ToString, 2)
            myString = myString & fill0(mysecond.ToString, 2)


            myString = _BELLATIA_Main_Config.Datenpfad_aktuell & myString.ToString
            ' zwstring is the path without its extension, assuming _find_ext returns the extension
            ' without a dot. For example, "img.jpg" (7 characters) minus "jpg" (3) minus 1 for the
            ' dot leaves "img".
            zwstring = Mid(_currentviewer._viewer.Tag, 1, Len(_currentviewer._viewer.Tag) - Len(_find_ext(_currentviewer._viewer.Tag)) - 1)
            NEUPicInfo_File = New FileInfo(_currentviewer._viewer.Tag)
            mysecond = 0
            ' Starts from the original, which exists, and tries "img1.jpg", "img2.jpg" and so on
            ' until a name is free, so no existing file is overwritten.
            Do While NEUPicInfo_File.Exists
                mysecond = mysecond + 1
                NEUPicInfo_File = Nothing
                NEUPicInfo_File = New FileInfo(zwstring & mysecond & "." & _find_ext(_currentviewer._viewer.Tag))
            Loop

            ' The free name replaces the timestamp string built above as the save target. The new
            ' file then gets the original's creation and write times.
            myString = NEUPicInfo_File.FullName
            Call _saveimage(_currentviewer._viewer.Image, myString)
            PicInfo_File = New FileInfo(_currentviewer._viewer.Tag)
            NEUPicInfo_File = New FileInfo(myString)
            NEUPicInfo_File.CreationTime = PicInfo_File.CreationTime
            NEUPicInfo_File.LastWriteTime = PicInfo_File.LastWriteTime
            PicInfo_File = Nothing
            NEUPicInfo_File = Nothing

        End If


    End Sub

    ''' <summary>
    ''' CombineFloater settles any region or floater before the file is written. The image is saved
    ''' in the format and bit depth it was loaded with, and any error is shown in a message box.
    ''' </summary>
    Private Sub _saveimage(image1 As RasterImage, _filename As String)
        Try
            Dim _codecs As RasterCodecs = New RasterCodecs
            Call CombineFloater()
            _codecs.Save(image1, _filename, image1.OriginalFormat, image1.BitsPerPixel)
            _codecs.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' A selected region is only cleared. Only when there is no region is a visible floater merged
    ''' into the picture and removed. This always works on _currentviewer, whatever image _saveimage
    ''' was given.
    ''' </summary>
    Private Sub CombineFloater()
        Dim _viewer As RasterImageViewer = New RasterImageViewer
        _viewer = _currentviewer._viewer
        If (_viewer.Image.HasRegion) Then
            _viewer.Image.MakeRegionEmpty()
        Else

            If ((_viewer.FloaterVisible = True) AndAlso (_viewer.FloaterImage IsNot Nothing)) Then
                _viewer.InteractiveMode = RasterViewerInteractiveMode.None
                _viewer.CombineFloater(True, CombineFastCommandFlags.OperationOr Or CombineFastCommandFlags.Destination0)
                _viewer.FloaterImage = Nothing
            End If
        End If
    End Sub


    Private Sub btn_prev_Click(sender As Object, e As EventArgs) Handles btn_prev.Click
        Call PictNavigation("P")
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        Call PictNavigation("N")
    End Sub


    ''' <summary>
    ''' Moves only the current panel one step through _AllItems, "N" for next or "P" for previous.
    ''' Pending edits are offered for saving first, and the change flag is cleared whatever the
    ''' answer. The buttons are disabled and a wait cursor is shown while loading. The current
    ''' panel's Tag is the key _Pic_Scroll1 uses to find its position.
    ''' </summary>
    Private Sub PictNavigation(Richtung As String)
        On Error Resume Next
        Dim org_Cursor As Windows.Forms.Cursor
        Dim w_bibinZwischenablage1 As String = ""
        Dim w_bibinZwischenablage2 As String = ""
        Dim w_bibinZwischenablage3 As String = ""
        Dim w_bibinZwischenablage4 As String = ""
        If PictCurSave = False And _BELLATIA_Main_Config._Viewer_Image_Change = True Then
            Sprache_lesen("EDAViewer_PictSave")
            If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
                Call _saveproz()
            End If
            _BELLATIA_Main_Config._Viewer_Image_Change = False
            _BELLATIA_Main_Config._Viewer_Image_Change_Global = True
        End If
        org_Cursor = Windows.Forms.Cursor.Current
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        btn_prev.Enabled = False
        btn_next.Enabled = False
        ' Each branch finds the current panel by its name, scrolls from that panel's Tag, and
        ' loads selected_File_Name into the same panel. The other panels keep their files.
        Select Case _AnzahlViewer
            Case 1
                _currentviewer._viewer = _viewer1._viewer
                Call _Pic_Scroll1(Richtung, False, 1, _currentviewer._viewer.Tag)
                _currentviewer._viewer.Image.MakeRegionEmpty()
                ' The last three characters of the chosen name are compared case-insensitively. An
                ' ".avi" file is not loaded, and the viewer keeps its picture.
                If UCase(Mid(selected_File_Name, Len(selected_File_Name) - 2, 3)) = "AVI" Then
                    _currentviewer._viewer = _viewer1._viewer
                Else
                    _viewer1._loadViewer(ThumNailExtentfernen(selected_File_Name), "_viewer1", False)
                    _currentviewer._viewer = _viewer1._viewer
                End If

            Case 2
                ' The Tags of all panels are read before any scrolling or loading happens.
                w_bibinZwischenablage1 = _viewer1._viewer.Tag
                w_bibinZwischenablage2 = _viewer2._viewer.Tag
                If _currentviewer._ViewerName = "_viewer1" Then
                    _currentviewer._viewer = _viewer1._viewer
                    Call _Pic_Scroll1(Richtung, False, 1, w_bibinZwischenablage1)
                    _currentviewer._viewer.Image.MakeRegionEmpty()
                    If UCase(Mid(selected_File_Name, Len(selected_File_Name) - 2, 3)) = "AVI" Then
                        _currentviewer._viewer = _viewer1._viewer
                    Else
                        _viewer1._loadViewer(ThumNailExtentfernen(selected_File_Name), "_viewer1", False)
                        _currentviewer._viewer = _viewer1._viewer
                    End If
                Else
                    If _currentviewer._ViewerName = "_viewer2" Then
                        _currentviewer._viewer = _viewer2._viewer
                        Call _Pic_Scroll1(Richtung, False, 1, w_bibinZwischenablage2)
                        _viewer2._viewer.Image.MakeRegionEmpty()
                        If UCase(Mid(selected_File_Name, Len(selected_File_Name) - 2, 3)) = "AVI" Then
                            _currentviewer._viewer = _viewer2._viewer
                        Else
                            _viewer2._loadViewer(ThumNailExtentfernen(selected_File_Name), "_viewer2", False)
                            _currentviewer._viewer = _viewer2._viewer
                        End If
                    End If
                End If

            ' Case 4 also covers the three-file grid, because _AnzahlViewer is 4 there.
            Case 4

                w_bibinZwischenablage1 = _viewer1._viewer.Tag
                w_bibinZwischenablage2 = _viewer2._viewer.Tag
                w_bibinZwischenablage3 = _viewer3._viewer.Tag
                w_bibinZwischenablage4 = _viewer4._viewer.Tag
                If _currentviewer._ViewerName = "_viewer4" Then
                    _currentviewer._viewer = _viewer4._viewer
                    Call _Pic_Scroll1(Richtung, False, 1, w_bibinZwischenablage4)
                    _viewer4._viewer.Image.MakeRegionEmpty()
                    If UCase(Mid(selected_File_Name, Len(selected_File_Name) - 2, 3)) = "AVI" Then
                        _currentviewer._viewer = _viewer4._viewer

                    Else
                        _viewer4._loadViewer(ThumNailExtentfernen(selected_File_Name), "_viewer4", False)
                        _currentviewer._viewer = _viewer4._viewer
                    End If

                Else
                    If _currentviewer._ViewerName = "_viewer3" Then
                        _currentviewer._viewer = _viewer3._viewer
                        Call _Pic_Scroll1(Richtung, False, 1, w_bibinZwischenablage3)
                        _viewer3._viewer.Image.MakeRegionEmpty()
                        If UCase(Mid(selected_File_Name, Len(selected_File_Name) - 2, 3)) = "AVI" Then
                            _currentviewer._viewer = _viewer3._viewer
                        Else
                            _viewer3._loadViewer(ThumNailExtentfernen(selected_File_Name), "_viewer3", False)
                            _currentviewer._viewer = _viewer3._viewer
                        End If
                    Else
                        If _currentviewer._ViewerName = "_viewer2" Then
                            _currentviewer._viewer = _viewer2._viewer
                            Call _Pic_Scroll1(Richtung, False, 1, w_bibinZwischenablage2)
                            _viewer2._viewer.Image.MakeRegionEmpty()
                            If UCase(Mid(selected_File_Name, Len(selected_File_Name) - 2, 3)) = "AVI" Then
                                _currentviewer._viewer = _viewer2._viewer

                            Else
                                _viewer2._loadViewer(ThumNailExtentfernen(selected_File_Name), "_viewer2", False)
                                _currentviewer._viewer = _viewer2._viewer
                            End If
                        Else
                            If _currentviewer._ViewerName = "_viewer1" Then
                                _currentviewer._viewer = _viewer1._viewer
                                Call _Pic_Scroll1(Richtung, False, 1, w_bibinZwischenablage1)
                                _currentviewer._viewer.Image.MakeRegionEmpty()
                                If UCase(Mid(selected_File_Name, Len(selected_File_Name) - 2, 3)) = "AVI" Then
                                    _currentviewer._viewer = _viewer1._viewer

                                Else
                                    _viewer1._loadViewer(ThumNailExtentfernen(selected_File_Name), "_viewer1", False)
                                    _currentviewer._viewer = _viewer1._viewer
                                End If
                            End If
                        End If
                    End If
                End If
        End Select

        btn_prev.Enabled = True
        btn_next.Enabled = True
        ' The page controls follow the file now shown.
        Call _InfoPages()
        Windows.Forms.Cursor.Current = org_Cursor
    End Sub


    ''' <summary>
    ''' Finds neighbours by walking the list once, with myFileName trailing one item behind. At the
    ''' first item the previous file is that item itself, and at the last item the next file is the
    ''' item itself. A later match overwrites an earlier one. With _Search True the found name is
    ''' only looked up; otherwise it becomes the only selected item and is stored in
    ''' selected_File_Name.
    ''' </summary>
    Private Sub _Pic_Scroll(Art As String, _Search As Boolean)
        Dim _SelectedItemCollection As RasterImageListItemCollection = Nothing
        Dim _FoundFile As String
        Dim _nextFileboolean As Boolean
        Dim _prevFile As String = ""
        Dim _nextFile As String = ""
        _nextFileboolean = False
        Dim myFileName As String = ""
        _FoundFile = ""

        _BELLATIA_Main_Config._Viewer_Image_Change_Global = True

        If _AllItems.Count > 0 Then
            myFileName = ThumNailExtentfernen(_AllItems(0).FileName)
            For i As Integer = 0 To _AllItems.Count - 1
                If _nextFileboolean = True Then
                    _nextFileboolean = False
                    _nextFile = ThumNailExtentfernen(_AllItems(i).FileName)
                End If
                If ThumNailExtentfernen(_AllItems(i).FileName) = _currentviewer._viewer.Tag Then
                    _nextFileboolean = True
                    _prevFile = myFileName
                    _nextFile = ThumNailExtentfernen(_AllItems(i).FileName)
                End If
                myFileName = ThumNailExtentfernen(_AllItems(i).FileName)
            Next i
            If Art = "N" Then
                _FoundFile = _nextFile
            Else
                If Art = "P" Then
                    _FoundFile = _prevFile
                End If
            End If

            If _Search = True Then
                For i As Integer = 0 To _AllItems.Count - 1
                    If ThumNailExtentfernen(_AllItems(i).FileName) = _FoundFile Then
                    End If
                Next
            Else
                For i As Integer = 0 To _AllItems.Count - 1
                    If ThumNailExtentfernen(_AllItems(i).FileName) = _FoundFile Then
                        _AllItems(i).Selected = True
                        selected_File_Name = _FoundFile
                    Else
                        _AllItems(i).Selected = False
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Steps MoveCount places from CurrFileName and clamps at the ends. For example, with 5 items
    ''' and the current file at index 4, "N" with MoveCount 1 clamps to index 4 and stays put, while
    ''' "P" gives index 3. If CurrFileName is not in the list, _FoundFile stays empty, every item is
    ''' deselected, and selected_File_Name keeps its earlier value.
    ''' </summary>
    Private Sub _Pic_Scroll1(Art As String, _Search As Boolean, MoveCount As Integer, CurrFileName As String)
        Dim _SelectedItemCollection As RasterImageListItemCollection = Nothing
        Dim _FoundFile As String
        Dim _nextFileboolean As Boolean
        Dim _prevFile As String = ""
        Dim _prevCountFile As Integer
        Dim _nextFile As String = ""
        _nextFileboolean = False
        Dim myFileName As String = ""
        _FoundFile = ""
        _prevCountFile = 0
        _BELLATIA_Main_Config._Viewer_Image_Change_Global = True

        If _AllItems.Count > 0 Then
            For i As Integer = 0 To _AllItems.Count - 1
                ' There is no Exit For, so with duplicate names the last match decides.
                If ThumNailExtentfernen(_AllItems(i).FileName) = CurrFileName Then
                    _nextFileboolean = True
                    _prevCountFile = i - MoveCount
                    If _prevCountFile < 0 Then
                        _prevCountFile = 0
                    End If
                    _prevFile = ThumNailExtentfernen(_AllItems(_prevCountFile).FileName)
                    _prevCountFile = i + MoveCount
                    If _prevCountFile > _AllItems.Count - 1 Then
                        _prevCountFile = _AllItems.Count - 1
                    End If
                    _nextFile = ThumNailExtentfernen(_AllItems(_prevCountFile).FileName)
                End If
            Next i
            If Art = "N" Then
                _FoundFile = _nextFile
            Else
                If Art = "P" Then
                    _FoundFile = _prevFile
                End If
            End If

            If _Search = True Then
                For i As Integer = 0 To _AllItems.Count - 1
                    If ThumNailExtentfernen(_AllItems(i).FileName) = _FoundFile Then
                    End If
                Next
            Else
                For i As Integer = 0 To _AllItems.Count - 1
                    If ThumNailExtentfernen(_AllItems(i).FileName) = _FoundFile Then
                        _AllItems(i).Selected = True
                        selected_File_Name = _FoundFile
                    Else
                        _AllItems(i).Selected = False
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the ".small" file for the Tag and then the file itself, passing
    ''' each name to _pic_infos_delete first. Navigation to the next file runs before the entry is
    ''' removed from _AllItems, because _Pic_Scroll1 must still find the current file there to step
    ''' from it. Answering No changes nothing.
    ''' </summary>
    Private Sub btn_delete_Click(sender As Object, e As EventArgs) Handles btn_delete.Click
        Dim _pic_info As FileInfo
        Dim filename As String = ""
        _currentviewer._viewer.Image.MakeRegionEmpty()
        Dim res As Integer
        Sprache_lesen("EDAViewer_btn_delete_1")
        res = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, _BELLATIA_Sprache.Title)
        If res = vbNo Then
        Else
            If res = vbYes Then
                filename = _currentviewer._viewer.Tag & ".small"
                _pic_info = New FileInfo(filename)
                _pic_infos_delete(_pic_info.Name)
                _pic_info.Delete()
                _pic_info = Nothing

                filename = ThumNailExtentfernen(_currentviewer._viewer.Tag)
                _pic_info = New FileInfo(filename)
                _pic_infos_delete(_pic_info.Name)
                _pic_info.Delete()
            End If
            _BELLATIA_Main_Config._Viewer_Image_Change_Global = True
            btn_next_Click(sender, e)
            For i = 0 To _AllItems.Count - 1
                If ThumNailExtentfernen(_AllItems(i).FileName) = filename Then
                    _AllItems.Remove(_AllItems(i))
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The flip direction comes from the dialog. Cancel leaves rasterCommand as Nothing, so nothing
    ''' runs and no change is recorded.
    ''' </summary>
    Private Sub SpiegelnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpiegelnToolStripMenuItem.Click
        Dim rasterCommand As IRasterCommand = Nothing
        Dim Spiegeln As New FlipDialog()
        If Spiegeln.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            rasterCommand = New FlipCommand(Spiegeln.Horizontal)
        End If
        If rasterCommand IsNot Nothing Then
            RunCommand(rasterCommand)
            If PictCurSave = True Then
                Call _saveproz()
            End If
            _BELLATIA_Main_Config._Viewer_Image_Change = True
        End If
    End Sub
    ''' <summary>
    ''' Runs a command on the floater if one is visible, otherwise on the picture, and keeps the
    ''' floater's centre where it was. Example: a floater at (100,100) with bounds 200×100 has
    ''' centre (200,150). After it turns into 100×200 the new centre is (150,200), so the position
    ''' moves by (50,−50) to (150,50).
    ''' </summary>
    Private Sub RunCommand(command As IRasterCommand)
        Dim _viewer As RasterImageViewer = New RasterImageViewer
        _viewer = _currentviewer._viewer
        Try

            ' Without a visible floater this stays (0,0) and the repositioning below is skipped.
            Dim floaterLocation As New Point(0, 0)
            If ((_viewer.FloaterVisible = True) AndAlso (_viewer.FloaterImage IsNot Nothing)) Then

                floaterLocation = _viewer.FloaterPosition

                ' Adjust so that the center of the floater does not move
                Dim bounds As LeadRect = _viewer.FloaterImage.GetRegionBounds(Nothing)
                floaterLocation.Offset(bounds.Right / 2, bounds.Bottom / 2)
            End If

            Try
                ' Commands accepted by ShouldProcessMainImage run on the main picture as well as
                ' on the floater.
                command.Run(ImageToRun)

                If (ShouldProcessMainImage(command)) Then
                    command.Run(_viewer.Image)
                End If


            Finally

            End Try


            If ((_viewer.FloaterVisible = True) AndAlso (_viewer.FloaterImage IsNot Nothing)) Then
                ' Keep the floater centered with the same center as before
                Dim newLocation As Point = _viewer.FloaterPosition
                newLocation.Offset(_viewer.FloaterImage.Width / 2, _
                    _viewer.FloaterImage.Height / 2)

                Dim loc As Point = _viewer.FloaterPosition
                loc.Offset(floaterLocation.X - newLocation.X, floaterLocation.Y - newLocation.Y)
                _viewer.FloaterPosition = loc
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when a floater is visible and the command is a grayscale, color resolution
    ''' or halftone command. Any other command touches just the floater.
    ''' </summary>
    Private Function ShouldProcessMainImage(command As IRasterCommand) As Boolean
        Dim _viewer As RasterImageViewer = New RasterImageViewer
        _viewer = _currentviewer._viewer
        If _viewer.FloaterImage IsNot Nothing AndAlso _viewer.FloaterVisible Then
            If TypeOf command Is GrayscaleCommand Then
                Return True
            ElseIf TypeOf command Is ColorResolutionCommand Then
                Return True
            ElseIf TypeOf command Is HalfToneCommand Then
                Return True
            End If
        End If
        Return False
    End Function

    Private Sub tbtn_Imagerotate_Click(sender As Object, e As EventArgs) Handles tbtn_Imagerotate.Click
        Dim backColor As RasterColor = RasterColorConverter.FromColor(System.Drawing.Color.White)
        Dim rasterCommand As IRasterCommand = Nothing

        ' RotateCommand takes hundredths of a degree, so 9000 is a quarter turn. Resize grows the
        ' canvas to fit the turned picture, and backColor fills any area it leaves uncovered.
        rasterCommand = New RotateCommand(9000, RotateCommandFlags.Resize, backColor)

        If rasterCommand IsNot Nothing Then
            RunCommand(rasterCommand)
            If PictCurSave = True Then
                Call _saveproz()
            End If
            _BELLATIA_Main_Config._Viewer_Image_Change = True
        End If

    End Sub

    ''' <summary>
    ''' Works in two clicks. The first click switches to region mode and returns when nothing is
    ''' selected. Once a region is drawn, the next click cuts it into a floater and makes that the
    ''' whole picture.
    ''' </summary>
    Private Sub tbtn_Imagetrim_Click(sender As Object, e As EventArgs) Handles tbtn_Imagetrim.Click

        If _currentviewer._viewer.InteractiveMode <> RasterViewerInteractiveMode.Region Then
            _currentviewer._viewer.InteractiveMode = RasterViewerInteractiveMode.Region
        End If
        If (Not _currentviewer._viewer.Image.HasRegion) Then
            ' Nothing to do
            Exit Sub
        End If

        If _currentviewer._viewer.InteractiveMode = RasterViewerInteractiveMode.Region Then
            _currentviewer._viewer.RegionToFloater()
            _currentviewer._viewer.Image = _currentviewer._viewer.FloaterImage
            _currentviewer._viewer.FloaterImage = Nothing
        End If
        _currentviewer._viewer.Image.MakeRegionEmpty()

        ' As with every edit here, the result is saved at once when PictCurSave is set; otherwise
        ' it is only marked as pending.
        If PictCurSave = True Then
            Call _saveproz()
        End If
        _BELLATIA_Main_Config._Viewer_Image_Change = True

    End Sub

    ''' <summary>
    ''' The brightness value from the dialog drives ChangeIntensityCommand, which goes through
    ''' RunCommand so any floater keeps its centre.
    ''' </summary>
    Private Sub HelligkeitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelligkeitToolStripMenuItem.Click

        Try
            ' 1) Show the dialog that will collect the parameters for the command
            Dim dlg As New BrightnessDialog(_currentviewer._viewer.Image)

            ' 2) Get the command based on the parameters given by the user
            If DialogResult.OK = dlg.ShowDialog(Me) Then

                ' 3) Run the command.
                Dim command As New ChangeIntensityCommand(dlg.Brightness)
                RunCommand(command)
                If PictCurSave = True Then
                    Call _saveproz()
                End If
                _BELLATIA_Main_Config._Viewer_Image_Change = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The contrast dialog gets the current image and default paint properties, and its Contrast
    ''' value drives ChangeContrastCommand.
    ''' </summary>
    Private Sub KontrastToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KontrastToolStripMenuItem.Click
        Try
            Dim paintProperties As RasterPaintProperties = RasterPaintProperties.Default
            ' 1) Show the dialog that will collect the parameters for the command
            Dim dlg As New ContrastDialog(_currentviewer._viewer.Image, paintProperties)

            ' 2) Get the command based on the parameters given by the user
            If DialogResult.OK = dlg.ShowDialog(Me) Then

                ' 3) Run the command.
                Dim command As New ChangeContrastCommand(dlg.Contrast)
                RunCommand(command)
                If PictCurSave = True Then
                    Call _saveproz()
                End If
                _BELLATIA_Main_Config._Viewer_Image_Change = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The gamma dialog gets the current image and default paint properties, and its Gamma value
    ''' drives GammaCorrectCommand.
    ''' </summary>
    Private Sub GammakorrekturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GammakorrekturToolStripMenuItem.Click

        Try
            Dim paintProperties As RasterPaintProperties = RasterPaintProperties.Default
            ' 1) Show the dialog that will collect the parameters for the command
            Dim dlg As New GammaAdjustmentDialog(_currentviewer._viewer.Image, paintProperties)

            ' 2) Get the command based on the parameters given by the user
            If DialogResult.OK = dlg.ShowDialog(Me) Then

                ' 3) Run the command.
                Dim command As New GammaCorrectCommand(dlg.Gamma)
                RunCommand(command)
                If PictCurSave = True Then
                    Call _saveproz()
                End If
                _BELLATIA_Main_Config._Viewer_Image_Change = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The info form gets the thumbnail path, which is Tag plus ".small", and the patient number
    ''' from the shared config.
    ''' </summary>
    Private Sub btn_info_Click(sender As Object, e As EventArgs) Handles btn_info.Click
        SelectedFileName = _currentviewer._viewer.Tag & ".small"
        Dim infoForm As New frmPictInfo
        infoForm._CreateInfos(SelectedFileName, _BELLATIA_Main_Config.PatientData_PAT_NUMMER)
        infoForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Resets the scale to 1 in pan mode, then switches the size mode to FitAlways.
    ''' </summary>
    Private Sub tbtn_ZoomMax_Click(sender As Object, e As EventArgs) Handles tbtn_ZoomMax.Click
        Dim factor As Double = _currentviewer._viewer.ScaleFactor
        factor = 1

        Try
            _currentviewer._viewer.InteractiveMode = RasterViewerInteractiveMode.Pan
            _currentviewer._viewer.Image.MakeRegionEmpty()
            _currentviewer._viewer.ScaleFactor = Math.Max(_minScaleFactor, Math.Min(_maxScaleFactor, factor))
            _currentviewer._viewer.SizeMode = RasterPaintSizeMode.FitAlways

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the region with interaction off, then switches to ZoomTo mode.
    ''' </summary>
    Private Sub tbtn_ZoomW_Click(sender As Object, e As EventArgs) Handles tbtn_ZoomW.Click
        Try
            _currentviewer._viewer.InteractiveMode = RasterViewerInteractiveMode.None
            _currentviewer._viewer.Image.MakeRegionEmpty()
            _currentviewer._viewer.InteractiveMode = RasterViewerInteractiveMode.ZoomTo
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The side buttons of the single-panel layout reuse the toolbar navigation handlers.
    ''' </summary>
    Private Sub btn_perv2_Click(sender As Object, e As EventArgs) Handles btn_perv2.Click
        btn_prev_Click(sender, e)
    End Sub

    Private Sub btn_next2_Click(sender As Object, e As EventArgs) Handles btn_next2.Click
        btn_next_Click(sender, e)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub frm_ImageViewer_Shown(sender As Object, e As EventArgs) Handles Me.Shown


    End Sub

    ''' <summary>
    ''' The InputBox text, with a default of 0, is converted to a mode value. Text that is not a
    ''' number raises an error, which is shown in a message box.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            _currentviewer._viewer.InteractiveMode = InputBox("Mode", "Mode", 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
