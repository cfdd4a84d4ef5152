Imports Leadtools.WinForms

''' <summary>
''' The picture area of a tab: a toolbar over a UcoThumbnailBrowser (the inner browser). It hands
''' the main window's calls on to the browser and passes the browser's events back under its own
''' names.
''' </summary>
Public Class UcoThumbnailViewer

    Public Event btnClose(ByVal sender As Object, ByVal e As EventArgs)
    Public Event btnSamplesClicked(ByVal _Show As Boolean)
    Public Event LoadImageListInfoEvent()
    Public Event LoadImagesEvent()
    Public Event SplitterSizeChanged(ByVal _Panel1Height As Long)
    Public Event Browserclick(ByVal _BrowserInhalt As String)

    Private WithEvents _Browser As UcoThumbnailBrowser
    ' The last load, repeated by btn_Refresh.
    Private _lastPath As String = ""
    Private _lastArt As String = ""
    Private _lastInhalt As String = "Image"

    Public Sub New()
        InitializeComponent()
        _Browser = New UcoThumbnailBrowser
        Me.Controls.Add(_Browser)
        _Browser.Dock = DockStyle.Fill
        _Browser.BringToFront()
    End Sub

    ''' <summary>
    ''' Hands the current patient's folders and sort order to the browser.
    ''' </summary>
    Public Sub _init()
        _Browser._Datenpfad_bilder = _BELLATIA_Main_Config.Datenpfad_bilder
        _Browser._Datenpfad_aktuell = _BELLATIA_Main_Config.Datenpfad_aktuell
        _Browser._SortBrowserDesc = _BELLATIA_Main_Config.SortBrowserDesc
        _Browser._PatientData_PAT_NUMMER = _BELLATIA_Main_Config.PatientData_PAT_NUMMER
        _Browser._Behandler = _BELLATIA_Main_Config.Behandler
        _Quellen_anzeigen()
    End Sub

    ''' <summary>
    ''' One button for each configured source: picture sources 1-3, video sources 1-2, the
    ''' selected TWAIN source and the auto-import folders.
    ''' </summary>
    Private Sub _Quellen_anzeigen()
        With _BELLATIA_Main_Config
            btn_Video1.Visible = Len(Trim(.Videoquelle1.Videoquelle)) > 0
            btn_Video2.Visible = Len(Trim(.Videoquelle2.Videoquelle)) > 0
            btn_Video3.Visible = Len(Trim(.Videoquelle3.Videoquelle)) > 0
            btn_VideoSeq1.Visible = Len(Trim(.Videoquelle_Video1.Videoquelle_Video)) > 0
            btn_VideoSeq2.Visible = Len(Trim(.Videoquelle_Video2.Videoquelle_Video)) > 0
            btn_Autoimport.Visible = Len(Trim(.AutoImportPfad & .AutoImportPfad2 & .AutoImportPfad3 & .AutoImportPfad4 & .AutoImportPfad5)) > 0
            btn_Video1.ToolTipText = .Videoquelle1.Videoquelle
            btn_Video2.ToolTipText = .Videoquelle2.Videoquelle
            btn_Video3.ToolTipText = .Videoquelle3.Videoquelle
            btn_VideoSeq1.ToolTipText = .Videoquelle_Video1.Videoquelle_Video
            btn_VideoSeq2.ToolTipText = .Videoquelle_Video2.Videoquelle_Video
        End With
        Try
            btn_Twain.ToolTipText = New Leadtools.Twain.TwainSession().SelectedSourceName
            btn_Twain.Visible = Len(btn_Twain.ToolTipText) > 0
        Catch
            btn_Twain.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens the capture window for a picture source (frmVideoUVC for a UVC device), or with
    ''' _Video for the sequence recording of a video source. The camera button port is freed for
    ''' the window first; it hands it back through MainCom_Oeffnen when it closes.
    ''' </summary>
    Private Sub _Aufnahme_oeffnen(ByVal _Quelle As VideoDeviceStruct, Optional ByVal _Video As Boolean = False)
        _CamPortclose()
        _BELLATIA_Main_Config.Videoquelle_Current = _Quelle
        _BELLATIA_Main_Config._VideoSeq_aufnahme = _Video
        If _Quelle.UVC_Device And Not _Video Then
            _Fenster_zeigen(New frmVideoUVC)
        Else
            ' The default instance, which the Ant camera's start/stop key reaches.
            _Fenster_zeigen(frmVideo)
        End If
        _BELLATIA_Main_Config._VideoSeq_aufnahme = False
    End Sub

    ''' <summary>
    ''' Shows a capture, scan or import window over the main window, then loads what it saved.
    ''' </summary>
    Private Sub _Fenster_zeigen(ByVal _Fenster As Form)
        Try
            _Fenster.ShowDialog(Me.ParentForm)
        Finally
            _Fenster.Dispose()
        End Try
        btn_Refresh_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub btn_Video1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Video1.Click
        _Aufnahme_oeffnen(_BELLATIA_Main_Config.Videoquelle1)
    End Sub

    Private Sub btn_Video2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Video2.Click
        _Aufnahme_oeffnen(_BELLATIA_Main_Config.Videoquelle2)
    End Sub

    Private Sub btn_Video3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Video3.Click
        _Aufnahme_oeffnen(_BELLATIA_Main_Config.Videoquelle3)
    End Sub

    Private Sub btn_VideoSeq1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_VideoSeq1.Click
        _BELLATIA_Main_Config.Videoquelle_Video_Current = _BELLATIA_Main_Config.Videoquelle_Video1
        _Aufnahme_oeffnen(_BELLATIA_Main_Config.Videoquelle_Current, True)
    End Sub

    Private Sub btn_VideoSeq2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_VideoSeq2.Click
        _BELLATIA_Main_Config.Videoquelle_Video_Current = _BELLATIA_Main_Config.Videoquelle_Video2
        _Aufnahme_oeffnen(_BELLATIA_Main_Config.Videoquelle_Current, True)
    End Sub

    ''' <summary>
    ''' The scan goes into one multi-page TIF in the current tab folder and starts at once;
    ''' frmTwain records it when it closes.
    ''' </summary>
    Private Sub btn_Twain_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Twain.Click
        BELLATIA_Twain_Scan.Twain_File_Name = _BELLATIA_Main_Config.Datenpfad_aktuell & Format(Now, "yyyyMMdd-HHmmss") & ".tif"
        BELLATIA_Twain_Scan.Twain_Auto_Start = True
        _Fenster_zeigen(New frmTwain)
    End Sub

    Private Sub btn_Autoimport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Autoimport.Click
        _Fenster_zeigen(New frmAutoimport)
    End Sub

    ''' <summary>
    ''' _Inhalt is what the folder holds: "Image", "Video" or "DEMO" (the sample pictures).
    ''' </summary>
    Public Sub _LoadImages(ByVal _Pfad As String, ByVal _Art As String, ByVal CreateThumbNails As Boolean, ByVal LoadImageListInfoEvent As Boolean, ByVal _Inhalt As String)
        _lastPath = _Pfad
        _lastArt = _Art
        _lastInhalt = _Inhalt
        _Browser._BrowserInhalt = _Inhalt
        _Browser._Datenpfad_aktuell = _Pfad
        _Browser._LoadImages(_Pfad, _Art, CreateThumbNails, LoadImageListInfoEvent, _BELLATIA_Main_Config.SortBrowserDesc)
    End Sub

    Public Sub _LoadImagesTrvList(ByVal xtreview As List(Of TreeNode), ByVal _Inhalt As String)
        _lastPath = _BELLATIA_Main_Config.Datenpfad_aktuell
        _lastArt = ""
        _lastInhalt = _Inhalt
        _Browser._BrowserInhalt = _Inhalt
        _Browser._LoadImagesTrvList(xtreview, _BELLATIA_Main_Config.Datenpfad_aktuell, _BELLATIA_Main_Config.SortBrowserDesc)
    End Sub

    Public Function _GetSelectedItems() As RasterImageListItemCollection
        Return _Browser._GetSelectedItems
    End Function

    ''' <summary>
    ''' Frees the camera button port of the current picture source, as the capture window does
    ''' when it closes.
    ''' </summary>
    Public Sub _CamPortclose()
        On Error Resume Next
        If Strings.Left(_BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface, 3) = "USB" Then
            If Not (_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET CH04") And Not (_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle = "NET HDC1330 camera") Then
                _close_LCAM_Button(_BELLATIA_Main_Config.Videoquelle_Current.Videoquelle)
            End If
        End If
    End Sub

    Public Sub btn_Refresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Refresh.Click
        If _lastPath = "" Then Exit Sub
        _LoadImages(_lastPath, _lastArt, True, True, _lastInhalt)
    End Sub

    Private Sub btn_Samples_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Samples.CheckedChanged
        RaiseEvent btnSamplesClicked(btn_Samples.Checked)
    End Sub

    Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Close.Click
        RaiseEvent btnClose(sender, e)
    End Sub

    Private Sub _Browser__LoadImagesEvent() Handles _Browser._LoadImagesEvent
        RaiseEvent LoadImagesEvent()
    End Sub

    Private Sub _Browser__LoadImageListInfoEvent() Handles _Browser._LoadImageListInfoEvent
        RaiseEvent LoadImageListInfoEvent()
    End Sub

    Private Sub _Browser__Browserclick(ByVal _BrowserInhalt As String) Handles _Browser._Browserclick
        RaiseEvent Browserclick(_BrowserInhalt)
    End Sub

End Class
