' Part of the main form that handles the first-start check, puts localized texts on the menus,
' switches between the patient view and the image/video folder tabs, and runs the checks after the
' form is first shown. Texts come from Sprache_lesen, which fills the shared _BELLATIA_Sprache
' that the next line reads. Switching tabs goes through _Tab_Schaltung, which sets the menu states
' and the current folder, then either starts UcoPatient1 or loads UcoThumbnailViewer1 from
' Datenpfad_aktuell. Flags in _BELLATIA_Main_Config link these handlers: Activated reads and
' clears refresh requests, and the settings handler reads flags that the config dialog sets.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Leadtools.Codecs
Imports Leadtools
Imports Leadtools.WinForms
Imports Leadtools.Multimedia
Imports Leadtools.Twain
Imports log4net
Imports System.IO.Directory
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.ImageProcessing.Core
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Eingangstest wird über Konfigdatei abgewickelt
    ''' </summary>
    Private Sub _FirstProgrammStart()
        ' With On Error Resume Next, a line that fails is skipped and the method goes on to the
        ' next line.
        On Error Resume Next
        ' Setting the flag before the read means that if _ConfigIniItemlesen throws, the flag
        ' stays False and the first-start path below runs.
        _BELLATIA_Main_Config._ErsterProgrammstartKonfig = False
        _BELLATIA_Main_Config._ErsterProgrammstartKonfig = _ConfigIniItemlesen("ErsterProgrammstartKonfig", False)
        _BELLATIA_Main_Config._ersterstart = False
        ' Only when the stored flag is False does _ersterstart become True; in every other case it
        ' stays False from the line above.
        If _BELLATIA_Main_Config._ErsterProgrammstartKonfig = False Then
            _BELLATIA_Main_Config._ersterstart = True
            ' The language is set up before the first-config dialog opens; ShowDialog(Me) makes
            ' this form the owner and blocks until the dialog closes.
            _Startup_Sprache()
            frmFirstConfig.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Sprache_lesen fills the shared _BELLATIA_Sprache, so each read must come directly before the
    ''' assignment that uses its text.
    ''' </summary>
    Public Sub Sprache_setzen()
        Sprache_lesen("EDAVMain_DateiToolStripMenuItem")
        DateiToolStripMenuItem.Text = _BELLATIA_Sprache.Text


        Sprache_lesen("EDAVMain_DruckenToolStripMenuItem")
        DruckenToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_ExportierenToolStripMenuItem")
        ExportierenToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_VerschiebenToolStripMenuItem")
        VerschiebenToolStripMenuItem.Text = _BELLATIA_Sprache.Text


        Sprache_lesen("EDAVMain_ZuPatientToolStripMenuItem")
        ZuPatientToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_ZuBeispieleToolStripMenuItem")
        ZuBeispieleToolStripMenuItem.Text = _BELLATIA_Sprache.Text


        Sprache_lesen("EDAVMain_BearbeitenToolStripMenuItem")
        BearbeitenToolStripMenuItem.Text = _BELLATIA_Sprache.Text


        Sprache_lesen("EDAVMain_AlsPatientenbildVerwendenToolStripMenuItem")
        AlsPatientenbildVerwendenToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_PatientenbildEntfernenToolStripMenuItem")
        PatientenbildEntfernenToolStripMenuItem.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_PatientLoschenToolStripMenuItem")
        PatientLoschenToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_BackupToolStripMenuItem")
        BackupToolStripMenuItem.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_BackupToolStripMenuItem1")
        BackupToolStripMenuItem1.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_RestoreToolStripMenuItem")
        RestoreToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_OptionenToolStripMenuItem")
        OptionenToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_EinstellungToolStripMenuItem")
        EinstellungToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_AlsPatientenbildVerwendenToolStripMenuItem")
        AlsPatientenbildVerwendenToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_LizenzToolStripMenuItem")
        LizenzToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_InfoToolStripMenuItem")
        InfoToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_btn_Patient")
        ' One text is used three times: for the patient tab button, and for both the text and the
        ' tooltip of btn_Menu_12.
        btn_Tab_Patient.Text = _BELLATIA_Sprache.Text
        btn_Menu_12.Text = _BELLATIA_Sprache.Text
        btn_Menu_12.ToolTipText = _BELLATIA_Sprache.Text

        ' This key has no EDAVMain_ prefix, unlike the other keys here.
        Sprache_lesen("BildsucheToolStripMenuItem")
        BildsucheToolStripMenuItem.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_BeendenToolStripMenuItem")
        BeendenToolStripMenuItem.Text = _BELLATIA_Sprache.Text
    End Sub


#Region "TabMenü"
    ''' <summary>
    ''' Labels ToolStripMenuItem15 to ToolStripMenuItem24 from the s_tabreiter rows with art = 2,
    ''' taken in sortierung order; the first row goes to item 15.
    ''' </summary>
    Public Sub _Samples_laden()
        On Error Resume Next
        Dim SQLTXT As String = ""
        Dim dtreiter As DataTable = New DataTable
        Dim dtreiterrow As DataRow
        Dim _stext As String = ""
        SQLTXT = "Select * from s_tabreiter where art = 2 order by sortierung"
        ' If the query fails, dtreiter stays empty, the loop runs zero times and every label keeps
        ' its old text.
        DB_Command(SQLTXT, "S", dtreiter)
        ' The loop counts from 1, so row index and Select case are both i - 1. For example, the
        ' third row (i = 3) is case 2 and sets ToolStripMenuItem17. Rows after the tenth match no
        ' case and are ignored.
        For i = 1 To dtreiter.Rows.Count
            dtreiterrow = Nothing
            dtreiterrow = dtreiter.Rows(i - 1)
            _stext = ""
            ' If stext is DBNull, the cast to String throws and the line is skipped. _stext then
            ' keeps the "" set just above, so that menu item gets an empty text.
            _stext = dtreiterrow.Item("stext")
            Select Case i - 1
                Case 0
                    ToolStripMenuItem15.Text = _stext
                Case 1
                    ToolStripMenuItem16.Text = _stext
                Case 2
                    ToolStripMenuItem17.Text = _stext
                Case 3
                    ToolStripMenuItem18.Text = _stext
                Case 4
                    ToolStripMenuItem19.Text = _stext
                Case 5
                    ToolStripMenuItem20.Text = _stext
                Case 6
                    ToolStripMenuItem21.Text = _stext
                Case 7
                    ToolStripMenuItem22.Text = _stext
                Case 8
                    ToolStripMenuItem23.Text = _stext
                Case 9
                    ToolStripMenuItem24.Text = _stext
            End Select
        Next i

    End Sub
    ''' <summary>
    ''' Only the Tag of tab buttons 1 to 11 and of tlsTopMenu is set; Enabled is not touched, so any
    ''' effect depends on code that reads Tag. _Tab_Schaltung passes True for the patient tab and
    ''' False for the folder tabs.
    ''' </summary>
    Public Sub Tabs_enabled(_Sperren As Boolean)
        btn_Menu_1.Tag = _Sperren
        btn_Menu_1.Tag = _Sperren
        btn_Menu_2.Tag = _Sperren
        btn_Menu_3.Tag = _Sperren
        btn_Menu_4.Tag = _Sperren
        btn_Menu_5.Tag = _Sperren
        btn_Menu_6.Tag = _Sperren
        btn_Menu_7.Tag = _Sperren
        btn_Menu_8.Tag = _Sperren
        btn_Menu_9.Tag = _Sperren
        btn_Menu_10.Tag = _Sperren
        btn_Menu_11.Tag = _Sperren
        tlsTopMenu.Tag = _Sperren
    End Sub
#End Region
    Private Sub splContainer_Panel1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles splContainer.Panel1.Paint

    End Sub

    Private Sub frmMain_MenuComplete(sender As Object, e As System.EventArgs) Handles Me.MenuComplete

    End Sub

    Private Sub frmMain_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' These flags request a thumbnail reload. They are cleared after one refresh, so the next
    ''' activation does not reload again; a pending BELLATIA_Imagestoload_count is handled the same
    ''' way.
    ''' </summary>
    Private Sub frmMain_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If _BELLATIA_Main_Config._Viewer_Image_Change Or _BELLATIA_Main_Config._Viewer_Image_Change_Global Then
            UcoThumbnailViewer1.btn_Refresh_Click(sender, e)
            _BELLATIA_Main_Config._Viewer_Image_Change = False
            _BELLATIA_Main_Config._Viewer_Image_Change_Global = False
        End If
        ' MainCom_Oeffnen is a one-shot request and is cleared first. Only the "USB" interface
        ' sets _comport_open; for any other interface the request is just dropped.
        If MainCom_Oeffnen Then
            MainCom_Oeffnen = False
            Select Case _BELLATIA_Main_Config.Videoquelle_Current.VideoaufnahmeInterface
                Case "USB"
                    _comport_open = True
                Case Else
            End Select
        End If
        If BELLATIA_Imagestoload_count <> 0 Then
            UcoThumbnailViewer1.btn_Refresh_Click(sender, e)
            BELLATIA_Imagestoload_count = 0
        End If
    End Sub

    Private Sub frmMain_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The debug video window start skips the program's start in Load, and its checks here.
        If Command() = "/SHOWVIDEOWINDOW" Then Exit Sub
        ' Maximizing comes before _Containerpos below, which then works with the maximized size.
        Me.WindowState = FormWindowState.Maximized
        ' Both flags must be True. They are cleared before the settings open, because
        ' EinstellungToolStripMenuItem_Click checks config_nach_erststart to decide whether it
        ' closes the form itself.
        If _BELLATIA_Main_Config.config_nach_erststart = True And _BELLATIA_Main_Config.config_nach_erststart_ausf = True Then
            _BELLATIA_Main_Config.config_nach_erststart = False
            _BELLATIA_Main_Config.config_nach_erststart_ausf = False
            EinstellungToolStripMenuItem_Click(sender, e)
            Me.Close()

        End If
        ' This check runs whether or not the block above asked the form to close. Any MEDAVersion
        ' other than 2 opens the settings and then closes the form.
        If _BELLATIA_Main_Config.MEDAVersion <> 2 Then
            _BELLATIA_Main_Config.config_nach_erststart = False
            _BELLATIA_Main_Config.config_nach_erststart_ausf = False
            EinstellungToolStripMenuItem_Click(sender, e)
            Me.Close()
        End If
        _Containerpos()
        ' The update prompt appears only when CheckUpdate returns exactly "Update starten"; any
        ' other result skips it.
        If CheckUpdate() = "Update starten" Then
            ' A single Sprache_lesen call gives both the question text and the message box caption
            ' (Title).
            Sprache_lesen("EDAVMain_Update")
            If MsgBox(_BELLATIA_Sprache.Text, vbQuestion + vbYesNo, _BELLATIA_Sprache.Title) = vbYes Then
                StartUpdate()
                Me.Close()
            End If
        End If

        ' _AntCam_VideoWindow is reset to False each time the Ant DLL is opened here.
        If _BELLATIA_Main_Config._AntDLL = True Then
            _OpenAntDll()
            _BELLATIA_Main_Config._AntCam_VideoWindow = False
        End If

    End Sub
    ''' <summary>
    ''' Opens the settings dialog. If the dialog was not cancelled, the program start is run again,
    ''' and the form may close afterwards depending on the flags the dialog left.
    ''' </summary>
    Private Sub EinstellungToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EinstellungToolStripMenuItem.Click
        On Error Resume Next

        ' An empty password skips the prompt. Otherwise the entry made in frm_Kennwort must equal
        ' the stored password exactly, or the settings do not open.
        If _BELLATIA_Main_Config._ConfigKennwort <> "" Then
            frm_Kennwort.ShowDialog()
            If _BELLATIA_Main_Config._ConfigKennwort <> _BELLATIA_Main_Config._ConfigKennwortEingabe Then
                Exit Sub
            End If


        End If

        ' The camera port is closed before the settings dialog is shown.
        UcoThumbnailViewer1._CamPortclose()
        ' ShowDialog throws on a form that is already visible, so the default instance is closed
        ' first. Any error is passed over by On Error Resume Next.
        frmConfig.Close()
        frmConfig.ShowDialog()

        ' _Config_Cancel is a one-shot flag and is reset here. Only a dialog closed without cancel
        ' reruns _Startup.
        If _BELLATIA_Main_Config._Config_Cancel Then
            _BELLATIA_Main_Config._Config_Cancel = False
        Else
            _Startup(sender, e)
        End If

        ' The form closes only when the dialog asked for it and config_nach_erststart is False.
        ' The frmMain_Shown path clears config_nach_erststart before calling this method.
        If _BELLATIA_Main_Config._Config_Prog_Close = True Then
            If _BELLATIA_Main_Config.config_nach_erststart = True Then
            Else
                Me.Close()
            End If

        End If
    End Sub


    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub ToolStripLabel2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub
    Private Sub splContainer_Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles splContainer.Panel2.Paint

    End Sub

    Private Sub tlsTopMenu_DragEnter(sender As Object, e As DragEventArgs) Handles tlsTopMenu.DragEnter

        ' The effect is Copy for any data format, so every drag over the tab bar is accepted.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' A drop on the tab bar goes on to the tab button under the mouse, as the bar does not hand
    ''' drops on to its buttons here.
    ''' </summary>
    Private Sub tlsTopMenu_DragDrop(sender As Object, e As DragEventArgs) Handles tlsTopMenu.DragDrop
        ' e.X and e.Y are screen coordinates, so they are converted to the bar's client
        ' coordinates. GetItemAt returns Nothing when no item is under the point.
        Dim item As ToolStripItem = tlsTopMenu.GetItemAt(tlsTopMenu.PointToClient(New Point(e.X, e.Y)))
        ' Only btn_Menu_1 to btn_Menu_10 are drop targets. A drop on btn_Menu_11, on the patient
        ' button or on empty space gives IndexOf -1 and nothing happens.
        Dim _Tabs() As ToolStripItem = {btn_Menu_1, btn_Menu_2, btn_Menu_3, btn_Menu_4, btn_Menu_5, btn_Menu_6, btn_Menu_7, btn_Menu_8, btn_Menu_9, btn_Menu_10}
        If Array.IndexOf(_Tabs, item) >= 0 Then _file_versch(item.Name, item.Name, True)
    End Sub

    Private Sub tlsTopMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tlsTopMenu.ItemClicked

    End Sub

#Region "Tabs"

    Private Sub btn_Tab_Patient_Click(sender As Object, e As EventArgs) Handles btn_Tab_Patient.Click
        ' For a ToolStripItem, sender.ToString returns its Text, so the visible tab caption
        ' becomes Aktueller_Ordner. The AccessibleDescription is passed on as the tab tag, and
        ' "Video" there selects video loading.
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Tab_Patient.AccessibleDescription)
    End Sub

    ''' <summary>
    ''' _Tab is the button name and picks the branch. _TabText is the caption stored as the current
    ''' folder. _TabTag picks the media kind for folder tabs.
    ''' </summary>
    Private Sub _Tab_Schaltung(_Tab As String, _TabText As String, _TabTag As String)
        On Error Resume Next

        ' These items and _PRXNR are reset first, so each branch turns on only what its tab needs.
        ' A name with no branch leaves them all off.
        ZuPatientToolStripMenuItem.Enabled = False
        ZuBeispieleToolStripMenuItem.Enabled = False
        BildsucheToolStripMenuItem.Enabled = False
        _PRXNR.Visible = False

        Select Case _Tab

            ' The patient view fills the area, and the thumbnail viewer and image list info are
            ' hidden.
            Case "btn_Tab_Patient"
                Tabs_enabled(True)
                _BELLATIA_Main_Config.Aktueller_Ordner = _TabText
                UcoPatient1._Init()
                UcoPatient1.Visible = True
                UcoPatient1.Dock = DockStyle.Fill
                UcoThumbnailViewer1.Visible = False
                UcoImageListInfo1.Visible = False

                AlsPatientenbildVerwendenToolStripMenuItem.Enabled = False
                PatientenbildEntfernenToolStripMenuItem.Enabled = True
                ' This compare is case-sensitive, while the VDDSMEDIA check below uses UCase. For
                ' "SoftDent", PatientLoschen keeps whatever state it already had.
                If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then

                Else
                    PatientLoschenToolStripMenuItem.Enabled = True
                End If


                BildsucheToolStripMenuItem.Enabled = True
                SplitContainer2.Panel1.BackColor = UcoPatient1.BackColor

                If UCase(_BELLATIA_Main_Config.PatientDataInterface) = "VDDSMEDIA" Then
                    _PRXNR.Visible = True
                    _PRXNR.Text = "PRXNR: " & _BELLATIA_Main_Config.Behandler
                End If

            ' For btn_Menu_11, the move and sample menu items and "use as patient image" stay off.
            Case "btn_Menu_1", "btn_Menu_2", "btn_Menu_3", "btn_Menu_4", "btn_Menu_5",
                "btn_Menu_6", "btn_Menu_7", "btn_Menu_8", "btn_Menu_9", "btn_Menu_10",
                 "btn_Menu_11"
                AlsPatientenbildVerwendenToolStripMenuItem.Enabled = True
                PatientenbildEntfernenToolStripMenuItem.Enabled = False
                PatientLoschenToolStripMenuItem.Enabled = False
                DruckenToolStripMenuItem.Enabled = True
                VerschiebenToolStripMenuItem.Enabled = True
                BackupToolStripMenuItem.Enabled = True
                If _Tab = "btn_Menu_11" Then
                    ZuPatientToolStripMenuItem.Enabled = False
                    ZuBeispieleToolStripMenuItem.Enabled = False
                    AlsPatientenbildVerwendenToolStripMenuItem.Enabled = False
                Else
                    ZuPatientToolStripMenuItem.Enabled = True
                    ZuBeispieleToolStripMenuItem.Enabled = True
                    AlsPatientenbildVerwendenToolStripMenuItem.Enabled = True
                End If
                Tabs_enabled(False)
                _BELLATIA_Main_Config.Aktueller_Ordner = _TabText
                ' btn_Menu_11 has no case here, so _PfadeSetzen is not called and
                ' Datenpfad_aktuell keeps its earlier value.
                Select Case _Tab
                    Case "btn_Menu_1"
                        _PfadeSetzen(1, 0)
                    Case "btn_Menu_2"
                        _PfadeSetzen(2, 0)
                    Case "btn_Menu_3"
                        _PfadeSetzen(3, 0)
                    Case "btn_Menu_4"
                        _PfadeSetzen(4, 0)
                    Case "btn_Menu_5"
                        _PfadeSetzen(5, 0)
                    Case "btn_Menu_6"
                        _PfadeSetzen(6, 0)
                    Case "btn_Menu_7"
                        _PfadeSetzen(7, 0)
                    Case "btn_Menu_8"
                        _PfadeSetzen(8, 0)
                    Case "btn_Menu_9"
                        _PfadeSetzen(9, 0)
                    Case "btn_Menu_10"
                        _PfadeSetzen(10, 0)
                End Select

                ' The folder is mirrored after _PfadeSetzen. The viewer is reset with _init before
                ' _LoadImages reads Datenpfad_aktuell.
                _CurrentFolderSetzen()
                UcoThumbnailViewer1.Dock = DockStyle.Fill
                UcoThumbnailViewer1.Visible = True
                UcoPatient1.Visible = False
                UcoThumbnailViewer1._init()
                ' Only the exact tag "Video" loads videos; any other tag, including an empty one,
                ' loads images.
                If _TabTag = "Video" Then
                    UcoThumbnailViewer1._LoadImages(_BELLATIA_Main_Config.Datenpfad_aktuell, "", True, False, "Video")
                Else
                    UcoThumbnailViewer1._LoadImages(_BELLATIA_Main_Config.Datenpfad_aktuell, "", True, False, "Image")
                End If

                UcoImageListInfo1.Visible = True
                UcoImageListInfo1.Dock = DockStyle.Top
                UcoImageListInfo1._Init(False, False, False)

        End Select


        ' All check marks are cleared, then only the chosen tab is checked, so at most one tab
        ' button shows as checked.
        btn_Tab_Patient.Checked = False
        btn_Menu_1.Checked = False
        btn_Menu_2.Checked = False
        btn_Menu_3.Checked = False
        btn_Menu_4.Checked = False
        btn_Menu_5.Checked = False
        btn_Menu_6.Checked = False
        btn_Menu_7.Checked = False
        btn_Menu_8.Checked = False
        btn_Menu_9.Checked = False
        btn_Menu_10.Checked = False
        btn_Menu_11.Checked = False
        btn_Menu_12.Checked = False
        ' btn_Menu_12 has a case here but none in the branch Select above, so for it only the menu
        ' reset and the check mark take effect.
        Select Case _Tab
            Case "btn_Tab_Patient"
                btn_Tab_Patient.Checked = True
            Case "btn_Menu_1"
                btn_Menu_1.Checked = True
            Case "btn_Menu_2"
                btn_Menu_2.Checked = True
            Case "btn_Menu_3"
                btn_Menu_3.Checked = True
            Case "btn_Menu_4"
                btn_Menu_4.Checked = True
            Case "btn_Menu_5"
                btn_Menu_5.Checked = True
            Case "btn_Menu_6"
                btn_Menu_6.Checked = True
            Case "btn_Menu_7"
                btn_Menu_7.Checked = True
            Case "btn_Menu_8"
                btn_Menu_8.Checked = True
            Case "btn_Menu_9"
                btn_Menu_9.Checked = True
            Case "btn_Menu_10"
                btn_Menu_10.Checked = True
            Case "btn_Menu_11"
                btn_Menu_11.Checked = True
            Case "btn_Menu_12"
                btn_Menu_12.Checked = True

        End Select
        UcoSelectedImages1._Refresh()
        ' When the samples button is unchecked, Panel1 is collapsed. When it is checked, the
        ' collapse state is left as it is.
        If UcoThumbnailViewer1.btn_Samples.Checked = False Then
            SplitContainer1.Panel1Collapsed = Not UcoThumbnailViewer1.btn_Samples.Checked
        End If


    End Sub

    Private Sub btn_Menu_1_Click(sender As Object, e As EventArgs) Handles btn_Menu_1.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_1.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_2_Click(sender As Object, e As EventArgs) Handles btn_Menu_2.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_2.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_3_Click(sender As Object, e As EventArgs) Handles btn_Menu_3.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_3.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_4_Click(sender As Object, e As EventArgs) Handles btn_Menu_4.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_4.AccessibleDescription)
    End Sub
    Private Sub btn_Menu_5_Click(sender As Object, e As EventArgs) Handles btn_Menu_5.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_5.AccessibleDescription)
    End Sub
    Private Sub btn_Menu_6_Click(sender As Object, e As EventArgs) Handles btn_Menu_6.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_6.AccessibleDescription)
    End Sub
    Private Sub btn_Menu_7_Click(sender As Object, e As EventArgs) Handles btn_Menu_7.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_7.AccessibleDescription)
    End Sub
    Private Sub btn_Menu_8_Click(sender As Object, e As EventArgs) Handles btn_Menu_8.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_8.AccessibleDescription)
    End Sub
    Private Sub btn_Menu_9_Click(sender As Object, e As EventArgs) Handles btn_Menu_9.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_9.AccessibleDescription)
    End Sub
    Private Sub btn_Menu_10_Click(sender As Object, e As EventArgs) Handles btn_Menu_10.Click
        ' Tab 10 always passes "Video" instead of its AccessibleDescription, so it always loads
        ' videos.
        _Tab_Schaltung(sender.name.ToString, sender.ToString, "Video")
    End Sub
    Private Sub UcoPatient1_btnClose(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BeendenToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' After a patient change, the paths are set back to tab 1 and the selected-image count is
    ''' reset to 0, so no earlier selection is carried over.
    ''' </summary>
    Private Sub UcoPatient1_PatChange(ByVal sender As System.Object, ByVal e As System.EventArgs)


        _PfadeSetzen(1, 0)
        _TabSytleCheckItems()
        _CurrentFolderSetzen()
        StausBarSetzen()
        BELLATIA_ImagesSelected_count = 0
    End Sub
#End Region
    ''' <summary>
    ''' Copies Datenpfad_aktuell into _currentFolder and the status bar, so it must run after the
    ''' path is set.
    ''' </summary>
    Private Sub _CurrentFolderSetzen()
        _BELLATIA_Main_Config._currentFolder = _BELLATIA_Main_Config.Datenpfad_aktuell
        _StatusPath.Text = _BELLATIA_Main_Config.Datenpfad_aktuell
    End Sub


End Class
