' Runs a scanning window that takes pages from a TWAIN source through LEADTOOLS, saves them to
' disk and shows them in a raster viewer that fills the form. On load it creates the viewer, the
' codecs and the TWAIN session. Each acquisition then fills shared fields with the target file
' name, format and bit depth. It hooks the per-page handler only for the length of the Acquire
' call, and that handler writes each page and adds it to the viewer. Page navigation and zoom act
' on the viewer's current image. On closing, the file name is recorded for the current patient
' before the session is shut down and the codecs disposed.
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.Twain
Imports System.IO
Imports Leadtools.WinForms
Imports Leadtools.WinForms.CommonDialogs.File

Public Class frmTwain

#Region " Member Variables "
    ''' <summary>
    ''' Created in _Init and added to the form's controls. Its Image holds every page scanned since
    ''' the form opened, and navigation, zoom and the status text all read it.
    ''' </summary>
    Private _viewer As RasterImageViewer
    ''' <summary>
    ''' Stays Nothing when TWAIN is not available or Startup fails. In those cases the acquire and
    ''' select-source menu items are disabled instead.
    ''' </summary>
    Private _twainSession As TwainSession
    ''' <summary>
    ''' Used both to save pages and to back the save dialog. CleanUp disposes it, so nothing may
    ''' save after the form has closed.
    ''' </summary>
    Private _codecs As RasterCodecs
    ''' <summary>
    ''' Target path, format and bit depth are written by the acquire handlers before Acquire starts
    ''' and read by _twain_AcquirePage for every page, so they must be set first.
    ''' </summary>
    Private _fileName As String
    Private _fileFormat As RasterImageFormat
    Private _bitsPerPixel As Integer

    ''' <summary>
    ''' Bounds for every zoom change. Zoom in from 10 gives 12, which is clamped to 11. Zoom out
    ''' from 0.01 gives about 0.0083, which is clamped to 0.009.
    ''' </summary>
    Private Const _minScaleFactor As Single = 0.009F
    Private Const _maxScaleFactor As Single = 11

    ''' <summary>
    ''' Numeric suffix for formats that are saved one file per page. It is reset to 0 at the start
    ''' of each acquisition and raised after each page file is written.
    ''' </summary>
    Private _pageNo As Integer

#End Region ' Member Variables

#Region "Form Event Handlers"

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' A missing or non-numeric stored position throws here. The empty Catch swallows it,
            ' and the form is maximized afterwards anyway.
            Left = CInt(_ConfigIniItemlesen("Pos_Main_Left", False))
            Top = CInt(_ConfigIniItemlesen("Pos_Main_Top", False))
        Catch
        End Try
        '------------------------------------------------------------------------
        WindowState = Windows.Forms.FormWindowState.Maximized
        ' _Init must run before Sprache_setzen and before any menu handler, because the viewer,
        ' codecs and session it creates are used without null checks elsewhere.
        _Init()
        Sprache_setzen()

    End Sub

#End Region ' Event Handlers

#Region "Private Methods"

    Private Sub _Init()

        Me.Text = "EDA Twain"

        ' Create and prepare the RasterImageViewer
        _viewer = New RasterImageViewer()
        _viewer.Dock = DockStyle.Fill
        _viewer.BackColor = Color.DarkGray
        _viewer.VerticalAlignMode = RasterPaintAlignMode.Center
        _viewer.HorizontalAlignMode = RasterPaintAlignMode.Center

        Me.Controls.Add(_viewer)
        _viewer.BringToFront()

        ' Create the codecs object
        _codecs = New RasterCodecs()

        ' Prepare the twain object
        If TwainSession.IsAvailable(Me) Then
            ' Whatever the failure (an outdated TWAIN DLL, another TWAIN error or any other
            ' exception), the session is left as Nothing and the two TWAIN menu items are
            ' disabled, so the form still opens as a viewer.
            Try
                ' Create and fill the twain session
                _twainSession = New TwainSession()
                _twainSession.Startup(Me, "LEAD Technologies, Inc.", "LEAD Twain .NET", "Version 14", "LEADTools Twain test sample", TwainStartupFlags.None)
            Catch ex As TwainException
                If ex.Code = TwainExceptionCode.InvalidDll Then
                    _twainSession = Nothing
                    MsgBox("You have an old version of TWAINDSM.DLL. Please download latest version of this DLL from www.twain.org", MsgBoxStyle.OkOnly)
                    _miFileAcquire.Enabled = False
                    _miFileSelectSource.Enabled = False
                Else
                    _twainSession = Nothing
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly)
                    _miFileAcquire.Enabled = False
                    _miFileSelectSource.Enabled = False
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
                _twainSession = Nothing
                _miFileAcquire.Enabled = False
                _miFileSelectSource.Enabled = False
            End Try
        Else
            _miFileAcquire.Enabled = False
            _miFileSelectSource.Enabled = False
        End If

        ' Set up parameters for _twainSession.Acquire
        _fileName = String.Empty
        ' Defaults are a single multipage TIFF at 24 bits per pixel, with no file name until a
        ' dialog or the shared scan settings supply one.
        _fileFormat = RasterImageFormat.Tif
        _bitsPerPixel = 24
        _pageNo = 0

        UpdateMyControls()
        UpdateStatusBarText()

    End Sub
    Private Sub CleanUp()
        If Not IsNothing(_twainSession) Then
            _twainSession.Shutdown()
            _twainSession = Nothing
        End If
        If Not IsNothing(_codecs) Then
            _codecs.Dispose()
            _codecs = Nothing
        End If
    End Sub
    Private Sub UpdateMyControls()

        ' With one page, currentPage = 1 = PageCount, so every navigation item is disabled and the
        ' label reads "1/1". With page 2 of 3, all four are enabled.
        If Not IsNothing(_viewer.Image) Then
            _miPage.Enabled = True
            _miPage.Visible = False
            Dim currentPage As Integer = _viewer.Image.Page

            _miPageFirst.Enabled = (currentPage <> 1)
            _miPageFirst.Visible = True
            _miPagePrevious.Enabled = (currentPage <> 1)
            _miPagePrevious.Visible = True
            _btn_prev.Enabled = (currentPage <> 1)
            _btn_prev.Visible = True
            _miPageNext.Enabled = (currentPage <> _viewer.Image.PageCount)
            _miPageNext.Visible = True
            _btn_next.Enabled = (currentPage <> _viewer.Image.PageCount)
            _btn_next.Visible = True
            _miPageLast.Enabled = (currentPage <> _viewer.Image.PageCount)
            _miPageLast.Visible = True
            lblPageCount.Text = CStr(currentPage) & "/" & CStr(_viewer.Image.PageCount)
        Else
            ' The toolbar buttons are only hidden here; their Enabled state is recomputed once an
            ' image exists again.
            _miPage.Enabled = False
            _miPage.Visible = False
            _miPageFirst.Enabled = False
            _miPageFirst.Visible = False
            _miPagePrevious.Enabled = False
            _miPagePrevious.Visible = False
            _btn_prev.Visible = False
            _miPageNext.Enabled = False
            _miPageNext.Visible = False
            _btn_next.Visible = False
            _miPageLast.Enabled = False
            _miPageLast.Visible = False
            lblPageCount.Text = ""
        End If

    End Sub
    Private Sub UpdateStatusBarText()

        If Not IsNothing(_viewer.Image) Then
            ' Shows the current page and page count, e.g. "Page 2:3".
            _sbMain.Text = String.Format("Page {0}:{1}", _viewer.Image.Page, _viewer.Image.PageCount)
        Else
            _sbMain.Text = "Ready"
        End If

    End Sub
    Private Sub _miFileSelectSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _miFileSelectSource.Click
        ' A session that never started makes this call fail as well, and the failure is shown as a
        ' message box instead of propagating.
        Try
            _twainSession.SelectSource(String.Empty)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Called once per scanned page while Acquire runs. TIFF variants, CCITT and GIF are appended
    ''' into the single target file. Every other format is written to its own file, named from the
    ''' target's folder, base name, _pageNo and extension; for scan.jpg the pages become scan0.jpg,
    ''' scan1.jpg and so on. Errors are reported per page without ending the handler.
    ''' </summary>
    Private Sub _twain_AcquirePage(ByVal sender As Object, ByVal e As TwainAcquirePageEventArgs)

        Try
            Dim ff As String
            Dim folder As String
            Dim fileNameWithoutExt As String
            Dim ext As String
            If Not IsNothing(e.Image) Then
                If _fileFormat = RasterImageFormat.Tif Or _fileFormat = RasterImageFormat.Ccitt Or _fileFormat = RasterImageFormat.CcittGroup31Dim Or _
                   _fileFormat = RasterImageFormat.CcittGroup32Dim Or _fileFormat = RasterImageFormat.CcittGroup4 Or _fileFormat = RasterImageFormat.TifJbig Or _
                    _fileFormat = RasterImageFormat.TifAbc Or _fileFormat = RasterImageFormat.TifCmyk Or _fileFormat = RasterImageFormat.TifJ2k Or _
                    _fileFormat = RasterImageFormat.TifCmw Or _fileFormat = RasterImageFormat.TifxJbig Or _fileFormat = RasterImageFormat.TifJpeg Or _
                    _fileFormat = RasterImageFormat.TifJpeg411 Or _fileFormat = RasterImageFormat.TifJpeg422 Or _fileFormat = RasterImageFormat.TifJbig2 Or _
                    _fileFormat = RasterImageFormat.TifLzw Or _fileFormat = RasterImageFormat.TifLzwCmyk Or _fileFormat = RasterImageFormat.TifLzwYcc Or _
                    _fileFormat = RasterImageFormat.TifPackBits Or _fileFormat = RasterImageFormat.TifPackBitsCmyk Or _
                    _fileFormat = RasterImageFormat.TifPackBitsYcc Or _fileFormat = RasterImageFormat.TifCmp Or _
                    _fileFormat = RasterImageFormat.TifYcc Or _fileFormat = RasterImageFormat.Gif Then
                    ' CodecsSavePageMode.Append adds the page to the end of the existing file, so
                    ' repeated scans into the same name grow that file.
                    _codecs.Save(e.Image, _fileName, _fileFormat, _bitsPerPixel, 1, 1, 1, CodecsSavePageMode.Append)
                Else

                    ext = String.Empty
                    ' Get the file extension (if exists)
                    If Path.HasExtension(_fileName) Then
                        ext = Path.GetExtension(_fileName)
                    End If
                    ' Get the file name without extension
                    fileNameWithoutExt = Path.GetFileNameWithoutExtension(_fileName)
                    ' Get the file directory
                    folder = Path.GetDirectoryName(_fileName)

                    ff = String.Format("{0}\\{1}{2}{3}", folder, fileNameWithoutExt, _pageNo.ToString(), ext)

                    _codecs.Save(e.Image, ff, _fileFormat, _bitsPerPixel)
                    _pageNo += 1
                End If


                ' The first page becomes the viewer's image. Later pages are added to it, and the
                ' view jumps to the newest page.
                If IsNothing(_viewer.Image) Then
                    _viewer.Image = e.Image
                Else
                    _viewer.Image.AddPage(e.Image)

                    ' Display the last page
                    _viewer.Image.Page = _viewer.Image.PageCount
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user choose the path, format and bit depth in a save dialog. Only if the chosen
    ''' folder exists does it start an acquisition with the scanner's own interface. The Finally
    ''' refreshes navigation and status whatever happens.
    ''' </summary>
    Private Sub _miFileAcquire_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _miFileAcquire.Click
        Try
            ' Create the Acquire dialog
            Dim dlg As RasterSaveDialog
            Try
                dlg = New RasterSaveDialog(_codecs)
                dlg.Title = "File Acquire Path"
                ' We will do our processing in the code, not automatically
                dlg.AutoProcess = False
                dlg.EnableSizing = True

                dlg.FileFormatsList = New RasterSaveDialogFileFormatsList(RasterDialogFileFormatDataContent.Default)

                dlg.ShowFileOptionsBasicJ2kOptions = False
                dlg.ShowFileOptionsJ2kOptions = False
                dlg.ShowFileOptionsMultipage = False
                dlg.ShowFileOptionsProgressive = False
                dlg.ShowFileOptionsQualityFactor = False
                dlg.ShowFileOptionsStamp = False
                dlg.ShowHelp = False
                dlg.ShowOptions = False
                dlg.ShowQualityFactor = False

                If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    _fileName = dlg.FileName
                    _fileFormat = dlg.Format
                    _bitsPerPixel = dlg.BitsPerPixel

                    ' Determine the directory name
                    Dim folder As String = Path.GetDirectoryName(_fileName)

                    ' Does this folder exists?
                    If Directory.Exists(folder) Then
                        ' Yes, show the acquisition dialog
                        _pageNo = 0

                        ' Add the handler
                        AddHandler _twainSession.AcquirePage, New EventHandler(Of TwainAcquirePageEventArgs)(AddressOf _twain_AcquirePage)

                        Try
                            ' The handler is attached only around this call. The Finally removes
                            ' it even when Acquire throws, so a later acquisition does not run the
                            ' page handler twice.
                            _twainSession.Acquire(TwainUserInterfaceFlags.Show)
                        Finally
                            ' Remove the handler
                            RemoveHandler _twainSession.AcquirePage, New EventHandler(Of TwainAcquirePageEventArgs)(AddressOf _twain_AcquirePage)
                        End Try
                    Else
                        ' No, the selected folder is an invalid one
                        MsgBox("Invalid File Name", MsgBoxStyle.OkOnly)
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try
        Finally
            UpdateMyControls()
            UpdateStatusBarText()
        End Try


    End Sub

    Private Sub _miFileExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _miFileExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Shared by the four page menu items and the two toolbar buttons, told apart by sender. The
    ''' target is clamped to 1..PageCount: going back from page 1 of 3 gives 0, clamped to 1, which
    ''' equals the current page, so nothing is redrawn.
    ''' </summary>
    Private Sub _miPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _miPageLast.Click, _miPageNext.Click, _miPagePrevious.Click, _miPageFirst.Click, _btn_next.Click, _btn_prev.Click
        Dim page As Integer = _viewer.Image.Page

        If sender Is _miPageFirst Then
            page = 1
        ElseIf sender Is _miPagePrevious Then
            page = page - 1
        ElseIf sender Is _btn_prev Then
            page = page - 1
        ElseIf sender Is _miPageNext Then
            page = page + 1
        ElseIf sender Is _btn_next Then
            page = page + 1
        ElseIf sender Is _miPageLast Then
            page = _viewer.Image.PageCount
        End If

        page = Math.Max(1, Math.Min(_viewer.Image.PageCount, page))

        If page <> _viewer.Image.Page Then
            _viewer.Image.Page = page
            UpdateMyControls()
            UpdateStatusBarText()
        End If
    End Sub



#End Region

    Private Sub fm_TwainMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Speichern in die Datenbank
        Dim dir_image_name As String = ""
        Dim file_corr_Name As String
        '-----------------------------------------------
        If IsNothing(_viewer.Image) = False Then
            'speichern des Bildes in der db
            ' dateiname isolieren
            file_corr_Name = filenamefromfilepath(_fileName.ToString)
            dir_image_name = ""
            ' Cuts the configured image path off the front by length alone. With a configured path
            ' of "D:\Data\" (8 characters) and a file name of "D:\Data\p1\scan.tif" (19
            ' characters), Mid takes 11 characters from position 9, giving "p1\scan.tif".
            dir_image_name = Mid$(_fileName, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(_fileName) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))
            ' This runs on every close while the viewer holds an image. It records the file name
            ' the pages were last saved under for the current patient.
            Call _Bild_in_db_eintragen("", "", _BELLATIA_Main_Config.PatientData_PAT_NUMMER, file_corr_Name, dir_image_name, "")
        End If

    End Sub

    ''' <summary>
    ''' FormClosed comes after FormClosing, so the database entry has been made before the session
    ''' is shut down and the codecs disposed.
    ''' </summary>
    Private Sub fm_TwainMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CleanUp()
    End Sub

    ''' <summary>
    ''' Each Sprache_lesen call overwrites the shared Tooltip value, so every tooltip has to be read
    ''' right after its own lookup and before the next one.
    ''' </summary>
    Public Sub Sprache_setzen()
        Sprache_lesen("EDATWAIN_btn_close")
        Me._btn_close.ToolTipText = _BELLATIA_Sprache.Tooltip
        '---------------
        Sprache_lesen("EDATWAIN_btn_prev")
        Me._btn_prev.ToolTipText = _BELLATIA_Sprache.Tooltip
        '---------------
        Sprache_lesen("EDATWAIN_btn_next")
        Me._btn_next.ToolTipText = _BELLATIA_Sprache.Tooltip
        '---------------
        Sprache_lesen("EDATWAIN_btn_Scan")
        Me._btn_Scan.ToolTipText = _BELLATIA_Sprache.Tooltip
        '---------------
        Sprache_lesen("EDATWAIN_tbtn_ZooPM")
        Me.tbtn_ZooPM.ToolTipText = _BELLATIA_Sprache.Tooltip
        '---------------
        Sprache_lesen("EDATWAIN_tbtn_Zoomin")
        Me.tbtn_Zoomin.ToolTipText = _BELLATIA_Sprache.Tooltip
        '---------------
        Sprache_lesen("EDATWAIN_tbtn_Zoomout")
        Me.tbtn_Zoomout.ToolTipText = _BELLATIA_Sprache.Tooltip
        '---------------
        Sprache_lesen("EDATWAIN_tbtn_ZoomW")
        Me.tbtn_ZoomW.ToolTipText = _BELLATIA_Sprache.Tooltip
        '---------------
        Sprache_lesen("EDATWAIN_tbtn_ZoomX")
        Me.tbtn_ZoomX.ToolTipText = _BELLATIA_Sprache.Tooltip

    End Sub

    ''' <summary>
    ''' Scans straight into the file name held in the shared scan settings, with no dialog. The
    ''' format is forced to TIFF so all pages append into that one file, and the bit depth set by
    ''' the last dialog, or 24, is kept. On any error it shows the message and then opens source
    ''' selection so the user can pick another scanner.
    ''' </summary>
    Private Sub _miFileAcquireAuto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _miFileAcquireAuto.Click
        Try
            ' ----------------- Scan mit übergaben pfaden von EDA_____________BELLATIA_Twain_Scan.Twain_File_Name()

            _fileName = BELLATIA_Twain_Scan.Twain_File_Name
            _fileFormat = RasterImageFormat.Tif

            ' Determine the directory name
            Dim folder As String = Path.GetDirectoryName(_fileName)

            ' Does this folder exists?
            If Directory.Exists(folder) Then
                ' Yes, show the acquisition dialog
                _pageNo = 0

                ' Add the handler
                AddHandler _twainSession.AcquirePage, New EventHandler(Of TwainAcquirePageEventArgs)(AddressOf _twain_AcquirePage)

                Try
                    _twainSession.Acquire(TwainUserInterfaceFlags.Show)
                Finally
                    ' Remove the handler
                    RemoveHandler _twainSession.AcquirePage, New EventHandler(Of TwainAcquirePageEventArgs)(AddressOf _twain_AcquirePage)
                End Try
            Else
                ' No, the selected folder is an invalid one
                MsgBox("Invalid File Name", MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            _miFileSelectSource_Click(sender, e)

        Finally
            UpdateMyControls()
            UpdateStatusBarText()
        End Try
    End Sub

    Private Sub _btn_close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn_close.Click
        Me.Close()
    End Sub

    Private Sub _btn_Scan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btn_Scan.Click
        ' The toolbar scan button uses the automatic path, not the save dialog.
        _miFileAcquireAuto_Click(sender, e)
    End Sub

    Private Sub tbtn_ZooPM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtn_ZooPM.Click

        On Error Resume Next
        ' Sets the viewer to rectangle zoom, so the user drags a rectangle to zoom into.
        _viewer.InteractiveMode = RasterViewerInteractiveMode.ZoomRectangle

    End Sub

    Private Sub tbtn_Zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtn_Zoomin.Click

        On Error Resume Next

        Dim factor As Double = _viewer.ScaleFactor
        ' Each click multiplies the scale by 1.2, e.g. 1.0 to 1.2 to 1.44, within the
        ' _minScaleFactor.._maxScaleFactor range.
        factor *= 1.2000000000000000
        _viewer.ScaleFactor = Math.Max(_minScaleFactor, Math.Min(_maxScaleFactor, factor))


    End Sub


    Private Sub tbtn_Zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtn_Zoomout.Click

        On Error Resume Next

        Dim factor As Double = _viewer.ScaleFactor
        ' Each click divides the scale by 1.2, e.g. 1.0 to about 0.833.
        factor /= 1.2000000000000000
        _viewer.ScaleFactor = Math.Max(_minScaleFactor, Math.Min(_maxScaleFactor, factor))

    End Sub

    Private Sub tbtn_ZoomW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtn_ZoomW.Click

        On Error Resume Next
        ' Sets the viewer to magnifier mode.
        _viewer.InteractiveMode = RasterViewerInteractiveMode.Magnifier

    End Sub

    Private Sub tbtn_ZoomX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtn_ZoomX.Click

        On Error Resume Next

        Dim factor As Double = _viewer.ScaleFactor

        ' Resets the zoom to actual size; 1.0 lies inside the clamp range, so it passes through
        ' unchanged.
        factor = 1.0000000000000000

        _viewer.ScaleFactor = Math.Max(_minScaleFactor, Math.Min(_maxScaleFactor, factor))


    End Sub

    Private Sub btn_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Config.Click
        ' The configuration button opens the TWAIN source selection.
        _miFileSelectSource_Click(sender, e)
    End Sub

    Private Sub frmTwain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' bil direkt scannen wenn auto start
        If BELLATIA_Twain_Scan.Twain_Auto_Start Then
            _miFileAcquireAuto_Click(sender, e)
        End If


    End Sub
End Class
