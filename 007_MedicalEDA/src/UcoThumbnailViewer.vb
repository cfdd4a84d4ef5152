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
