' Runs the main window of an image-archive program: it starts up, localises menus, picks the first
' tab, and moves, copies, exports, backs up and restores image files for the current patient. Most
' state is held in the shared _BELLATIA_Main_Config, so values set by one handler steer the later
' ones. _Files always comes from UcoThumbnailViewer1._GetSelectedItems. Original paths come from
' ThumNailExtentfernen applied to each list item's FileName. After a tab's contents change,
' _TabSytleCheckItems recolours the ten tab buttons. frmMain_Load must finish before Activated or
' Shown can work, since it creates the controls they use.
Imports Leadtools.WinForms.RasterImageList
Imports Leadtools.WinForms
Imports System.Reflection
Imports Leadtools.codecs
Imports Leadtools.ImageProcessing.Color
Imports log4net
Imports System.Data.OleDb
Public Class frmMain
    Dim _CurrentImageListe As ImageList
    Dim UcoPatient1 As UcoPatient
    Dim UcoThumbnailViewer1 As UcoThumbnailViewer
    Dim UcoImageListInfo1 As UcoImageListInfo
    Dim UcoImageListInfo2 As UcoImageListInfo
    Dim UcoSelectedImages1 As UcoSelectedImages
    ''' <summary>
    ''' Shared logger created in frmMain_Load from the declaring type's name; it stays Nothing until
    ''' that handler has run.
    ''' </summary>
    Public Shared _CommonLogger As ILog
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
        ' One-shot request: the flag is cleared first, and only a current video source whose
        ' interface is "USB" sets _comport_open; any other interface only clears the flag.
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

    Private Sub frmMain_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    ''' <summary>
    ''' Startup runs in a fixed order: controls and layout, then licensing, language, first-start
    ''' and configuration, patient interface, paths, license loading, and finally tab selection. The
    ''' same method runs again after a patient is deleted, so each step must tolerate running twice
    ''' on a live form.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Writes one message at each log level, so the appender configuration can be checked from
        ' a single start.
        _CommonLogger = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.ToString)
        _CommonLogger.Debug("DEBUG")
        _CommonLogger.Info("INFO")
        _CommonLogger.Warn("WARN")
        _CommonLogger.Error("ERROR")
        _CommonLogger.Fatal("FATAL")
        ' With the /SHOWVIDEOWINDOW argument only the debug video window is shown, and none of the
        ' setup below runs.
        If Command() = "/SHOWVIDEOWINDOW" Then
            frm_DEBUG_VideoWindows.Show()
        Else
            ''---------Localpfad checken-----
            _CheckLokalSettingsfile()

            ' The controls must exist before the layout, language and patient steps below, because
            ' those steps use UcoPatient1 and the other user controls.
            _createControls()
            ''----------
            _Layout._ChangeLayout = False
            _SetLayout()
            _Windowpos()

            Support.SetLicense()
            ' If the licensed period is over, Load returns here, with no language, patient or tab
            ' setup applied.
            If Support.KernelExpired Then
                ' demo mode expired
                Exit Sub
            End If

            ' An empty argument array (upper bound -1) and a Nothing first argument are passed to
            ' Unlock.
            Dim args(-1) As String
            Dim unlockObject As UnlockSupport
            unlockObject = New UnlockSupport
            unlockObject.Unlock(Nothing, args)

            '--------Sprache------------
            _Startup_Sprache()

            ''---------Startup---------
            _FirstProgrammStart()
            ''----------

            '--------Sprache------------
            Sprache_setzen()

            ''--------Erstkonfiguration-----
            _Startup(sender, e)

            ' When Load is re-entered from PatientLoschenToolStripMenuItem_Click, the sender is
            ' that menu item, so the patient is not read from the interface again after it was
            ' just deleted.
            If sender.name = "PatientLoschenToolStripMenuItem" Then
            Else
                ''----PatienteninterfaceCheck------
                _CheckPatInterface(sender, e)
            End If

            ' Must follow the interface check, so the paths are built for the patient that check
            ' may have loaded.
            _PfadeSetzen(1, 0)
            _BELLATIA_Main_Config.config_nach_erststart = False
            ' config_nach_erststart is reset before every start and set only on a first start;
            ' Load then sets config_nach_erststart_ausf as its last step, and frmMain_Shown uses
            ' both flags to open the settings.
            If _BELLATIA_Main_Config._ersterstart Then
                _BELLATIA_Main_Config.config_nach_erststart = True
                Sprache_lesen("EDAMain_ErsteKonfig")
                MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Information, _BELLATIA_Sprache.Title)
            End If

            '--------Sprache------------
            Sprache_setzen()
            ''----------

            _Lizenz_laden()
            Me.Text = _BELLATIA_Main_Config.Applicationname

            ''----------
            _BELLATIA_Main_Config._currentFolder = Nothing
            _BELLATIA_Main_Config._currentFileName = Nothing
            _BELLATIA_Main_Config._cancelLoading = False

            ' Picks the opening tab. If the patient tab is disabled or hidden, or the interface
            ' has already supplied a patient (a VDDSMedia or GDT file name that is not empty, or a
            ' SoftDent PNUM above 0), image tab 1 is opened; otherwise the patient tab is.
            If btn_Tab_Patient.Enabled = False Or btn_Tab_Patient.Visible = False Then
                btn_Menu_1.PerformClick()
            Else
                If _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia" And Len(_BELLATIA_Main_Config.VDDSMEDIA_File) > 0 Then
                    btn_Menu_1.PerformClick()
                ElseIf _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" And _BELLATIA_Main_Config.PatientData_PNUM > 0 Then
                    btn_Menu_1.PerformClick()
                ElseIf _BELLATIA_Main_Config.PatientDataInterface = "GDT" And Len(_BELLATIA_Main_Config.VDDSMEDIA_File) > 0 Then
                    btn_Menu_1.PerformClick()
                Else
                    btn_Tab_Patient.PerformClick()
                End If
            End If

            StausBarSetzen()

            _lizenz_demo_check("BASIS", True)

            If _BELLATIA_Main_Config.config_nach_erststart Then _BELLATIA_Main_Config.config_nach_erststart_ausf = True
        End If
    End Sub
    ''' <summary>
    ''' Passes the thumbnails selected in the viewer to the selected-images control.
    ''' </summary>
    Private Sub UcoSelectedImages1_ImageAddButton()
        UcoSelectedImages1._AddSelectedItemsSelectedImages(UcoThumbnailViewer1._GetSelectedItems())
    End Sub
    ''' <summary>
    ''' Every listed interface passes the command line to UcoPatient1; only "Parameter" also hides
    ''' the patient tab. Any other interface value does nothing here.
    ''' </summary>
    Private Sub _CheckPatInterface(sender As Object, e As System.EventArgs)
        If _BELLATIA_Main_Config.PatientDataInterface = "Parameter" Then
            btn_Tab_Patient.Visible = False
            UcoPatient1.PatientenausSchnittstelle(Command, sender, e)
        ElseIf _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia" Then
            UcoPatient1.PatientenausSchnittstelle(Command, sender, e)


        ElseIf _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then
            UcoPatient1.PatientenausSchnittstelle(Command, sender, e)


        ElseIf _BELLATIA_Main_Config.PatientDataInterface = "GDT" Then
            UcoPatient1.PatientenausSchnittstelle(Command, sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Sprache_lesen loads one entry into the shared _BELLATIA_Sprache, so each read must come
    ''' directly before the assignment that uses it.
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
        btn_Tab_Patient.Text = _BELLATIA_Sprache.Text

        ' btn_Menu_12 takes the text read for EDAVMain_btn_Patient just above, for both its
        ' caption and its tooltip.
        btn_Menu_12.Text = _BELLATIA_Sprache.Text
        btn_Menu_12.ToolTipText = _BELLATIA_Sprache.Text

        Sprache_lesen("BildsucheToolStripMenuItem")
        BildsucheToolStripMenuItem.Text = _BELLATIA_Sprache.Text
    End Sub
    ''' <summary>
    ''' Writes the flag into the Tag of btn_Menu_1 to btn_Menu_11 and of tlsTopMenu; Enabled and
    ''' Visible are not changed.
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
    Private Sub splContainer_Panel1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles splContainer.Panel1.Paint

    End Sub
    Private Sub frmMain_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
    End Sub
    Private Sub frmMain_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        WindowState = FormWindowState.Maximized
        ' After a first-start configuration, the settings dialog opens and the main window closes
        ' once it returns.
        If _BELLATIA_Main_Config.config_nach_erststart And _BELLATIA_Main_Config.config_nach_erststart_ausf Then
            _BELLATIA_Main_Config.config_nach_erststart = False
            _BELLATIA_Main_Config.config_nach_erststart_ausf = False
            EinstellungToolStripMenuItem_Click(sender, e)
            Me.Close()
        End If

        ' Any MEDAVersion other than 2 takes the same path: settings first, then close.
        If _BELLATIA_Main_Config.MEDAVersion <> 2 Then
            _BELLATIA_Main_Config.config_nach_erststart = False
            _BELLATIA_Main_Config.config_nach_erststart_ausf = False
            EinstellungToolStripMenuItem_Click(sender, e)
            Me.Close()
        End If


        ' An update is offered only when CheckUpdate returns exactly "Update starten"; if the user
        ' answers Yes, StartUpdate runs and the window closes.
        If CheckUpdate() = "Update starten" Then
            '--------Sprache------------
            Sprache_lesen("EDAVMain_Update")
            If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
                StartUpdate()
                Me.Close()
            End If

        End If

    End Sub
    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub ToolStripLabel2_Click(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub MenuStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
    End Sub

    Private Sub splContainer_Panel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles splContainer.Panel2.Paint

    End Sub
    ''' <summary>
    ''' Both branches set Copy, so every drag over the top toolstrip is shown as a copy, whatever
    ''' the data format.
    ''' </summary>
    Private Sub tlsTopMenu_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlsTopMenu.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub tlsTopMenu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlsTopMenu.ItemClicked

    End Sub
    ''' <summary>
    ''' Each tab button passes its name, its display text and its AccessibleDescription to
    ''' _Tab_Schaltung, which does the switching.
    ''' </summary>
    Private Sub btn_Tab_Patient_Click(sender As Object, e As System.EventArgs) Handles btn_Tab_Patient.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Tab_Patient.AccessibleDescription)
    End Sub
    Private Sub btn_Menu_1_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_1.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_1.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_2_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_2.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_2.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_3_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_3.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_3.AccessibleDescription)
    End Sub
    Private Sub btn_Menu_4_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_4.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_4.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_5_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_5.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_5.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_6_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_6.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_6.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_7_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_7.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_7.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_8_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_8.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_8.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_9_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_9.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_9.AccessibleDescription)
    End Sub

    Private Sub btn_Menu_10_Click(sender As Object, e As System.EventArgs) Handles btn_Menu_10.Click
        _Tab_Schaltung(sender.name.ToString, sender.ToString, btn_Menu_10.AccessibleDescription)
    End Sub
    Private Sub UcoPatient1_btnClose(sender As Object, e As System.EventArgs)
        BeendenToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' After a patient change the order matters. Paths come first, so the tab colours, current
    ''' folder and status bar below read the new patient's folders. The selection count is then
    ''' reset.
    ''' </summary>
    Private Sub UcoPatient1_PatChange(sender As Object, e As System.EventArgs)
        _PfadeSetzen(1, 0)
        _TabSytleCheckItems()
        _CurrentFolderSetzen()
        StausBarSetzen()
        BELLATIA_ImagesSelected_count = 0
    End Sub
    Private Sub _CurrentFolderSetzen()
        _BELLATIA_Main_Config._currentFolder = _BELLATIA_Main_Config.Datenpfad_aktuell
        _StatusPath.Text = _BELLATIA_Main_Config.Datenpfad_aktuell
    End Sub
    ''' <summary>
    ''' Colours each tab button 1 to 10 blue when PfadeInfo reports a count above 0 for that tab
    ''' number, and black otherwise; for example PfadeInfo(3) = 5 makes btn_Menu_3 blue.
    ''' </summary>
    Private Sub _TabSytleCheckItems()
        Dim _col As Color

        Dim _col_old As Color

        _col = Color.Blue
        _col_old = Color.Black
        Dim _count As Long = 0
        _count = 0
        _count = PfadeInfo(1)
        If _count > 0 Then
            btn_Menu_1.ForeColor = _col
        Else
            btn_Menu_1.ForeColor = _col_old
        End If

        _count = 0
        _count = PfadeInfo(2)
        If _count > 0 Then
            btn_Menu_2.ForeColor = _col
        Else
            btn_Menu_2.ForeColor = _col_old
        End If

        _count = 0
        _count = PfadeInfo(3)
        If _count > 0 Then
            btn_Menu_3.ForeColor = _col
        Else
            btn_Menu_3.ForeColor = _col_old
        End If

        _count = 0
        _count = PfadeInfo(4)
        If _count > 0 Then
            btn_Menu_4.ForeColor = _col
        Else
            btn_Menu_4.ForeColor = _col_old
        End If

        _count = 0
        _count = PfadeInfo(5)
        If _count > 0 Then
            btn_Menu_5.ForeColor = _col
        Else
            btn_Menu_5.ForeColor = _col_old
        End If

        _count = 0
        _count = PfadeInfo(6)
        If _count > 0 Then
            btn_Menu_6.ForeColor = _col
        Else
            btn_Menu_6.ForeColor = _col_old
        End If
        _count = 0
        _count = PfadeInfo(7)
        If _count > 0 Then
            btn_Menu_7.ForeColor = _col
        Else
            btn_Menu_7.ForeColor = _col_old
        End If

        _count = 0
        _count = PfadeInfo(8)
        If _count > 0 Then
            btn_Menu_8.ForeColor = _col
        Else
            btn_Menu_8.ForeColor = _col_old
        End If
        _count = 0
        _count = PfadeInfo(9)

        If _count > 0 Then
            btn_Menu_9.ForeColor = _col
        Else
            btn_Menu_9.ForeColor = _col_old
        End If

        _count = 0
        _count = PfadeInfo(10)
        If _count > 0 Then
            btn_Menu_10.ForeColor = _col
        Else
            btn_Menu_10.ForeColor = _col_old
        End If
    End Sub
    Private Sub UcoThumbnailViewer1_btnClose(sender As Object, e As System.EventArgs)
        BeendenToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Shows or collapses the sample panel: _Show = True sets Panel1Collapsed to False.
    ''' UcoImageListInfo2 is made visible and initialised in both cases.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_btnSamplesClicked(_Show As Boolean)
        SplitContainer1.Panel1Collapsed = Not (_Show)
        UcoImageListInfo2.Visible = True
        UcoImageListInfo2._Init(False, True)
    End Sub
    ''' <summary>
    ''' Moves the selected images into the sub-folder for _TabText, then moves their thumbnails, and
    ''' updates the database path of each image in between. _TabText must be a value that _GetSubDir
    ''' accepts with 0, such as "btn_Menu_1" from the menu items or the button name from a
    ''' drag-drop.
    ''' </summary>
    Public Sub _file_versch(ByVal _Tab As String, _TabText As String, _Refresh As Boolean)
        Dim _Files As Leadtools.WinForms.RasterImageListItemCollection = Nothing
        _Files = UcoThumbnailViewer1._GetSelectedItems()

        Dim image2 As System.IO.FileInfo
        Dim image3 As System.IO.FileInfo
        Dim newpfad As String = ""
        ' The target folder is Datenpfad + this sub-folder + "\", and it is created when missing.
        Dim verzeichnis As String = _GetSubDir(0, _TabText)
        ' An empty selection returns here, with no recolouring or refresh.
        If _Files.Count = 0 Then Exit Sub
        For a = 0 To _Files.Count - 1
            ' The list item names the thumbnail; ThumNailExtentfernen gives the original image
            ' path that is moved first.
            image2 = New System.IO.FileInfo(ThumNailExtentfernen(_Files(a).FileName.ToString))
            Dim filemove As String = _BELLATIA_Main_Config.Datenpfad + verzeichnis + "\"
            filemove = filemove + ThumNailExtentfernen(image2.Name)
            If image2.DirectoryName = filemove Then Exit Sub
            image3 = New System.IO.FileInfo(filemove)
            If image3.Directory.Exists Then
            Else
                image3.Directory.Create()
            End If
            ' Any exception is shown and skips the rest of this item, and the loop continues. An
            ' image already moved stays moved even when the database update or the thumbnail move
            ' after it fails.
            Try
                image2.MoveTo(filemove)
                newpfad = ""
                ' Keeps only the part after Datenpfad_bilder as the stored path; with
                ' Datenpfad_bilder "D:\B\" (5 characters) and filemove "D:\B\X\02\a.jpg", Mid
                ' starts at 6 and gives "X\02\a.jpg".
                newpfad = Mid(filemove, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(filemove) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))
                _Bild_in_db_verschieben(_BELLATIA_Main_Config.PatientData_PAT_NUMMER, image2.Name, newpfad)
                image2 = Nothing
                ' Then the thumbnail file itself, from the unmodified list-item name, moves into
                ' the same target folder.
                image2 = New System.IO.FileInfo(_Files(a).FileName.ToString)
                filemove = _BELLATIA_Main_Config.Datenpfad + verzeichnis + "\"
                filemove = filemove + image2.Name
                If image2.DirectoryName = filemove Then Exit Sub
                image2.MoveTo(filemove)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FileMove")
            End Try
        Next
        _TabSytleCheckItems()
        ' With _Refresh True the viewer reloads Datenpfad_aktuell, so the moved images disappear
        ' from the current tab.
        If _Refresh Then UcoThumbnailViewer1._LoadImages(_BELLATIA_Main_Config.Datenpfad_aktuell, "", True, True, "Image")

    End Sub
    ''' <summary>
    ''' Copies the selected originals to sample patient number num and records them in the database
    ''' for that patient; the source files stay where they are.
    ''' </summary>
    Public Sub _file_versch_DEMO_patient(num As Integer)
        Dim _Files As Leadtools.WinForms.RasterImageListItemCollection = Nothing
        _Files = UcoThumbnailViewer1._GetSelectedItems()
        Dim image3 As System.IO.FileInfo
        Dim image2 As System.IO.FileInfo
        Dim newpfad As String = ""
        ' Pads the number to six digits and prefixes "SAM"; num = 3 gives "SAM000003".
        Dim verzeichnis As String = num.ToString
        Do While Len(verzeichnis) < 6
            verzeichnis = "0" + verzeichnis
        Loop
        verzeichnis = "SAM" + verzeichnis
        ' The sample patient's record number is -100000 - 2 * num, so num = 3 gives -100006. It is
        ' set before _Patient_Daten_move_laden is called.
        _BELLATIA_Main_Config.PatientData_PATMove_NUMMER = (-100000 - (2 * num))
        _Patient_Daten_move_laden()

        Dim _userpathnew As String = " "
        ' Target is Datenpfad_bilder & Behandler & "\SAM000003\01\" for num = 3, so copies always
        ' land in sub-folder 01.
        _userpathnew = _BELLATIA_Main_Config.Datenpfad_bilder & _BELLATIA_Main_Config.Behandler & "\" & verzeichnis & "\"
        _userpathnew = _userpathnew + "01\"
        If _Files.Count = 0 Then Exit Sub
        For p = 0 To _Files.Count - 1
            image2 = New System.IO.FileInfo(ThumNailExtentfernen(_Files(p).FileName.ToString))
            If image2.DirectoryName = _userpathnew Then Exit Sub 'bild liegt schon in zielverzeichnis
            Dim _timbnailpath As String = _userpathnew + image2.Name
            image3 = New System.IO.FileInfo(_timbnailpath)
            If image3.Directory.Exists Then
            Else
                image3.Directory.Create()
            End If
            Try
                ' CopyTo without overwrite throws when the file already exists at the target; the
                ' Catch shows that message, and the next item is tried.
                image2.CopyTo(_timbnailpath)
                newpfad = ""
                ' The stored path is relative to Datenpfad_bilder and ends with the file name,
                ' like the one built in _file_versch.
                newpfad = Mid(_userpathnew, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(_userpathnew) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))
                newpfad = newpfad + image2.Name
                _Bild_in_db_Patient_verschieben(_BELLATIA_Main_Config.PatientData_PAT_NUMMER, image2.Name, newpfad, _BELLATIA_Main_Config.PatientData_PATMove_NUMMER)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FileMoveDemo")
            End Try
        Next
        _TabSytleCheckItems()

    End Sub
    ''' <summary>
    ''' Dropping on a tab button moves the current selection into that tab; the dragged data is not
    ''' read, only the viewer's selection.
    ''' </summary>
    Private Sub btn_Menu_1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_1.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_2_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_2.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_3_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_3.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_4_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_4.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_5_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_5.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_6_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_6.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_7_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_7.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_8_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_8.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_9_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_9.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub
    Private Sub btn_Menu_10_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles btn_Menu_10.DragDrop
        _file_versch(sender.name.ToString, sender.name.ToString, True)
    End Sub

    ''' <summary>
    ''' When the viewer asks for list info, UcoImageListInfo1 is initialised with both flags False.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_LoadImageListInfoEvent()
        UcoImageListInfo1._Init(False, False)
    End Sub
    Private Sub UcoThumbnailViewer1_LoadImagesEvent()
        _TabSytleCheckItems()
    End Sub
    Private Sub UcoImageListInfo1_Load(sender As Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The splitter follows the viewer only while the sample panel is visible. Setting
    ''' SplitterDistance can throw for a value outside the allowed range, and the empty Catch
    ''' ignores that.
    ''' </summary>
    Private Sub UcoThumbnailViewer1_SplitterSizeChanged(_Panel1Height As Long)
        Try
            If UcoImageListInfo2.Visible Then SplitContainer1.SplitterDistance = _Panel1Height
        Catch ex As Exception

        End Try

    End Sub
    Private Sub UcoThumbnailViewer1_Browserclick(_BrowserInhalt As String)
        Select Case _BrowserInhalt
            Case "IMAGE"

            Case "DEMO"

        End Select
    End Sub
    Private Sub SplitContainer1_Panel1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint, SplitContainer2.Panel1.Paint


    End Sub
    Private Sub SplitContainer2_RegionChanged(sender As Object, e As System.EventArgs) Handles SplitContainer2.RegionChanged

    End Sub

    ''' <summary>
    ''' Passes the new size of SplitContainer2's first panel to SplitterSizeChanged, height first,
    ''' then width.
    ''' </summary>
    Private Sub SplitContainer2_SplitterMoved(sender As Object, e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        SplitterSizeChanged(SplitContainer2.Panel1.Height, SplitContainer2.Panel1.Width)
    End Sub
    Private Sub BildsucheToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles BildsucheToolStripMenuItem.Click
        Dim frmsuche = New frmSearchPciture
        frmsuche.Text = sender.text
        frmsuche.ShowDialog()
    End Sub

    Private Sub ZuPatientToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ZuPatientToolStripMenuItem.Click

        _file_versch_patient("08")

    End Sub
    ''' <summary>
    ''' Asks for a target patient in frmPatientSuche, then copies the selected originals and their
    ''' thumbnails into that patient's folder. It records each image in the database under the
    ''' target's record number.
    ''' </summary>
    Public Sub _file_versch_patient(_Pfad As String)
        Dim _Files As Leadtools.WinForms.RasterImageListItemCollection = Nothing
        _Files = UcoThumbnailViewer1._GetSelectedItems()
        Dim image3 As System.IO.FileInfo
        Dim image2 As System.IO.FileInfo
        Dim newpfad As String = ""

        ' PATMove_PNUM is zeroed first so that 0 after the dialog means no patient was chosen; the
        ' method also ends when the choice is the current patient.
        _BELLATIA_Main_Config.PatientData_PATMove_PNUM = 0
        _BELLATIA_Main_Config.PatientData_PATMove_Action = True
        Dim frmpatsuche = New frmPatientSuche
        frmpatsuche.ShowDialog()
        If _BELLATIA_Main_Config.PatientData_PATMove_PNUM = 0 Then Exit Sub
        If _BELLATIA_Main_Config.PatientData_PATMove_PNUM = _BELLATIA_Main_Config.PatientData_PNUM Then Exit Sub

        _Patient_Daten_move_laden()
        Dim verzeichnis As String = ""
        ' The target patient number, padded to six digits; 42 becomes "000042".
        verzeichnis = _BELLATIA_Main_Config.PatientData_PATMove_PNUM
        Do While Len(verzeichnis) < 6
            verzeichnis = "0" + verzeichnis
        Loop
        Dim _userpathnew As String = " "
        _userpathnew = _BELLATIA_Main_Config.Datenpfad_bilder & _BELLATIA_Main_Config.Behandler & "\" & verzeichnis & "\"
        ' Appends the last three characters of the current data path; when Datenpfad_aktuell ends
        ' in "03\" the copy goes to the same tab folder 03\ of the target patient.
        _userpathnew = _userpathnew + Mid(_BELLATIA_Main_Config.Datenpfad_aktuell, Len(_BELLATIA_Main_Config.Datenpfad_aktuell) - 2, 3)
        If _Files.Count = 0 Then Exit Sub
        For p = 0 To _Files.Count - 1
            image2 = New System.IO.FileInfo(ThumNailExtentfernen(_Files(p).FileName.ToString))
            If image2.DirectoryName = _userpathnew Then Exit Sub 'bild liegt schon in zielverzeichnis
            Dim _timbnailpath As String = _userpathnew + ThumNailExtentfernen(image2.Name)
            image3 = New System.IO.FileInfo(_timbnailpath)
            If image3.Directory.Exists Then
            Else
                image3.Directory.Create()
            End If
            Try
                ' The original is copied and recorded first. If that copy throws, the Catch skips
                ' the thumbnail copy for this item.
                image2.CopyTo(_timbnailpath)
                newpfad = ""
                newpfad = Mid(_userpathnew, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(_userpathnew) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))
                newpfad = newpfad + image2.Name
                _Bild_in_db_Patient_verschieben(_BELLATIA_Main_Config.PatientData_PAT_NUMMER, image2.Name, newpfad, _BELLATIA_Main_Config.PatientData_PATMove_NUMMER)
                image2 = Nothing
                ' The thumbnail is copied second, from the unmodified list-item name, into the
                ' same folder.
                image2 = New System.IO.FileInfo(_Files(p).FileName.ToString)
                If image2.DirectoryName = _userpathnew Then Exit Sub 'bild liegt schon in zielverzeichnis
                _timbnailpath = _userpathnew + image2.Name
                image2.CopyTo(_timbnailpath)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FileMove")
            End Try
        Next
        _TabSytleCheckItems()
    End Sub
    ''' <summary>
    ''' Copies the selected original images into a folder the user picks, overwriting files of the
    ''' same name, and then offers to open that folder in Explorer.
    ''' </summary>
    Private Sub ExportierenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExportierenToolStripMenuItem.Click
        Dim SelectedImagesize As Integer = 0
        Dim _Files As Leadtools.WinForms.RasterImageListItemCollection = Nothing
        Try
            _Files = UcoThumbnailViewer1._GetSelectedItems()
            Dim newpfad As String = ""
            If _Files.Count > 0 Then
                SelectedImagesize = _Files.Count
            End If
        Catch ex As Exception

        Finally

        End Try
        ' Nothing happens when no image is selected or the selection could not be read, since
        ' SelectedImagesize then stays 0.
        If SelectedImagesize = 0 Then Exit Sub
        Dim OFD_Export As System.Windows.Forms.FolderBrowserDialog
        OFD_Export = New System.Windows.Forms.FolderBrowserDialog

        OFD_Export.Description = "Exportieren in Verzeichnis."
        OFD_Export.ShowNewFolderButton = False
        OFD_Export.SelectedPath = "c:\"

        If OFD_Export.ShowDialog(Me) = DialogResult.OK Then
            Dim newpfad As String

            ' a runs from 1, so items are read at a - 1; three selected images use indexes 0, 1
            ' and 2.
            For a = 1 To SelectedImagesize
                Dim image2 As System.IO.FileInfo = New System.IO.FileInfo(ThumNailExtentfernen(_Files(a - 1).FileName))
                newpfad = ""
                newpfad = OFD_Export.SelectedPath.ToString
                newpfad = newpfad + "\"
                newpfad = newpfad + ThumNailExtentfernen(filenamefromfilepath(_Files(a - 1).FileName))

                ' The target name is the original's file name, built by removing the thumbnail
                ' extension from the file name of the list item.
                image2.CopyTo(newpfad, True)
                image2 = Nothing
            Next
            Sprache_lesen("EDAVMain_ExportierenToolStripMenuItem_1")
            If MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title) = MsgBoxResult.Yes Then
                Shell("explorer " + OFD_Export.SelectedPath, AppWinStyle.NormalFocus)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each numbered menu item moves the selection into one fixed tab, 01 to 10; the first argument
    ''' is not read by _file_versch.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem5.Click
        _file_versch("01", "btn_Menu_1", True)
    End Sub
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem6.Click
        _file_versch("02", "btn_Menu_2", True)
    End Sub
    Private Sub ToolStripMenuItem7_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem7.Click
        _file_versch("03", "btn_Menu_3", True)
    End Sub
    Private Sub ToolStripMenuItem8_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem8.Click
        _file_versch("04", "btn_Menu_4", True)
    End Sub
    Private Sub ToolStripMenuItem9_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem9.Click
        _file_versch("05", "btn_Menu_5", True)
    End Sub
    Private Sub ToolStripMenuItem10_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem10.Click
        _file_versch("06", "btn_Menu_6", True)
    End Sub
    Private Sub ToolStripMenuItem11_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem11.Click
        _file_versch("07", "btn_Menu_7", True)
    End Sub
    Private Sub ToolStripMenuItem12_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem12.Click
        _file_versch("08", "btn_Menu_8", True)
    End Sub
    Private Sub ToolStripMenuItem13_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem13.Click
        _file_versch("09", "btn_Menu_9", True)
    End Sub
    Private Sub ToolStripMenuItem14_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem14.Click
        _file_versch("10", "btn_Menu_10", True)
    End Sub
    ''' <summary>
    ''' Items 15 to 24 copy the selection to sample patients 1 to 10.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem15.Click
        _file_versch_DEMO_patient(1)
    End Sub
    Private Sub ToolStripMenuItem16_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem16.Click
        _file_versch_DEMO_patient(2)
    End Sub
    Private Sub ToolStripMenuItem17_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem17.Click
        _file_versch_DEMO_patient(3)
    End Sub
    Private Sub ToolStripMenuItem18_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem18.Click
        _file_versch_DEMO_patient(4)
    End Sub
    Private Sub ToolStripMenuItem19_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem19.Click
        _file_versch_DEMO_patient(5)
    End Sub
    Private Sub ToolStripMenuItem20_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem20.Click
        _file_versch_DEMO_patient(6)
    End Sub
    Private Sub ToolStripMenuItem21_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem21.Click
        _file_versch_DEMO_patient(7)
    End Sub
    Private Sub ToolStripMenuItem22_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem22.Click
        _file_versch_DEMO_patient(8)
    End Sub
    Private Sub ToolStripMenuItem23_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem23.Click
        _file_versch_DEMO_patient(9)
    End Sub
    Private Sub ToolStripMenuItem24_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem24.Click
        _file_versch_DEMO_patient(10)
    End Sub
    ''' <summary>
    ''' Backs up the configured data folder, with all sub-folders and hidden files, into a "Backup"
    ''' folder below the chosen path, using xcopy.
    ''' </summary>
    Private Sub BackupToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles BackupToolStripMenuItem1.Click
        Dim _quellpfad As String = ""
        Dim _zielpfad As String = ""
        Dim _command As String = ""

        _quellpfad = _ConfigIniItemlesen("Datenpfad", False)
        ' Removes one trailing backslash so the quoted source argument ends with the folder name.
        If Mid(_quellpfad, Len(_quellpfad), 1) = "\" Then _quellpfad = Mid(_quellpfad, 1, Len(_quellpfad) - 1)
        Sprache_lesen("EDAVMain_BackupToolStripMenuItem1_1")
        Dim IsAnswer As Int32 = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title)
        If IsAnswer = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim OFD_Backup As System.Windows.Forms.FolderBrowserDialog
        OFD_Backup = New System.Windows.Forms.FolderBrowserDialog

        OFD_Backup.Description = "Backup"
        OFD_Backup.ShowNewFolderButton = False
        OFD_Backup.SelectedPath = "c:\"
        Try
            If OFD_Backup.ShowDialog(Me) = DialogResult.OK Then

                _zielpfad = OFD_Backup.SelectedPath.ToString
                _zielpfad = _zielpfad + "\Backup\"
                _zielpfad = Chr(34) + _zielpfad + Chr(34)
                _quellpfad = Chr(34) + _quellpfad + Chr(34)
                ' With source "D:\Daten" and target folder "E:", the arguments are "D:\Daten"
                ' "E:\Backup\" /e /h /y: /e copies all sub-folders, including empty ones, /h
                ' includes hidden and system files, and /y overwrites without asking.
                _command = _quellpfad + " " + _zielpfad + " /e /h /y"
                Dim newproc1 As New System.Diagnostics.Process

                ' Process.Start returns at once, so the message box and menu are usable again
                ' while xcopy is still copying.
                System.Diagnostics.Process.Start("xcopy", _command)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Backup")
        End Try
    End Sub
    ''' <summary>
    ''' Restores from a chosen backup folder. The database is closed first, then two xcopy runs copy
    ''' the .mdb files and the folder named after Behandler back into the configured data path.
    ''' </summary>
    Private Sub RestoreToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RestoreToolStripMenuItem.Click

        DB_close()
        Dim backupnewpath As String = ""
        Dim backupnewpath_mit_Ord As String = ""
        Dim _quellpfad As String = ""
        Dim _command As String = ""
        Dim _Dir As System.IO.FileInfo = Nothing
        _quellpfad = _ConfigIniItemlesen("Datenpfad", False)
        If Mid(_quellpfad, Len(_quellpfad), 1) = "\" Then _quellpfad = Mid(_quellpfad, 1, Len(_quellpfad) - 1)
        Sprache_lesen("EDAVMain_RestoreToolStripMenuItem_1")
        Dim IsAnswer As Int32 = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title)
        If IsAnswer = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim OFD_restore As System.Windows.Forms.FolderBrowserDialog
        OFD_restore = New System.Windows.Forms.FolderBrowserDialog

        OFD_restore.Description = "Restore"
        OFD_restore.ShowNewFolderButton = False
        OFD_restore.SelectedPath = "c:\"
        Try
            If OFD_restore.ShowDialog(Me) = DialogResult.OK Then
                backupnewpath = OFD_restore.SelectedPath.ToString
                backupnewpath_mit_Ord = backupnewpath & "\" & _BELLATIA_Main_Config.Behandler
                _Dir = New System.IO.FileInfo(backupnewpath_mit_Ord)
                ' FileSystemInfo.Attributes is -1 when the path does not exist, so a backup
                ' without a Behandler folder is refused with a message.
                If _Dir.Attributes = -1 Then
                    _Dir = Nothing
                    Sprache_lesen("EDAVMain_RestoreToolStripMenuItem_2")
                    MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Information, _BELLATIA_Sprache.Title)
                    Exit Sub

                End If

                ' Only opening quotes are added here; the closing quotes are added while the
                ' command line is built.
                backupnewpath = Chr(34) + backupnewpath
                _quellpfad = Chr(34) + _quellpfad
                '"H:\*.mdb" "h:\Test" /e /h /y
                _command = backupnewpath + "\*.mdb" + Chr(34) + " " + _quellpfad + Chr(34) + " /e /h /y "
                Dim newproc1 As New System.Diagnostics.Process
                System.Diagnostics.Process.Start("xcopy", _command)

                ' Second run copies the Behandler folder of the backup into the Behandler folder
                ' of the data path. Both processes are started without waiting, so they may run at
                ' the same time.
                _command = Chr(34) & backupnewpath_mit_Ord & Chr(34) & " " & _quellpfad & "\" & _BELLATIA_Main_Config.Behandler & Chr(34) & " /e /h /y "
                System.Diagnostics.Process.Start("xcopy", _command)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Restore")
        End Try

    End Sub
    Private Sub AlsPatientenbildVerwendenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles AlsPatientenbildVerwendenToolStripMenuItem.Click
        _file_patbild()
        UcoPatient1._Patient_Daten_Bild_laden()
    End Sub
    ''' <summary>
    ''' Makes the single selected image the patient picture by copying the original to Datenpfad,
    ''' named from PatientData_PNUM plus the image's extension. The VDDSMedia and SoftDent
    ''' interfaces also record that name in the patient table.
    ''' </summary>
    Public Sub _file_patbild()
        Dim _Files As Leadtools.WinForms.RasterImageListItemCollection = Nothing
        _Files = UcoThumbnailViewer1._GetSelectedItems()

        Dim image2 As System.IO.FileInfo = Nothing
        Dim image4 As System.IO.FileInfo = Nothing
        Dim newpfad As String = ""
        Dim _updatecomand As String = ""
        Dim filemove As String

        If _Files.Count = 0 Then Exit Sub
        ' More than one selected image is refused with a message, so the loop below handles
        ' exactly one item.
        If _Files.Count > 1 Then
            MsgBox("Es darf nur 1 Bild markiert werden!", MsgBoxStyle.Information, "Patientenbild")
            Exit Sub
        End If
        For a = 0 To _Files.Count - 1
            image2 = New System.IO.FileInfo(ThumNailExtentfernen(_Files(a).FileName.ToString))
            filemove = _BELLATIA_Main_Config.Datenpfad
            filemove = filemove + _BELLATIA_Main_Config.PatientData_PNUM + image2.Extension
            _BELLATIA_Main_Config.PatientData_Picture = ""
            _BELLATIA_Main_Config.PatientData_Picture = _BELLATIA_Main_Config.PatientData_PNUM + image2.Extension

            ' For VDDSMedia, the database row is updated before the copy and stays updated even if
            ' the copy fails.
            If _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia" Then
                _updatecomand = "Update patient set verw_patpict = " + _SqlTextLiteral(_BELLATIA_Main_Config.PatientData_PNUM + image2.Extension) + " where "
                _updatecomand = _updatecomand & " nummer = " & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
                DB_Command(_updatecomand, "U", Nothing)

            End If
            Try
                image2.CopyTo(filemove, True)


            Catch ex As Exception

                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FilePatbild")
            End Try
        Next

        ' For SoftDent with a patient number other than 0, a second copy goes to the SoftDent
        ' document folder when the Directory of a FileInfo built from that setting exists, and
        ' then the table is updated.
        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then
            If _BELLATIA_Main_Config.PatientData_PNUM <> 0 Then
                image4 = New System.IO.FileInfo(_BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis)
                If image4.Directory.Exists Then

                    filemove = _BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis
                    filemove = filemove + _BELLATIA_Main_Config.PatientData_PNUM + image2.Extension
                    Try
                        image2.CopyTo(filemove, True)
                        _updatecomand = "Update patient set verw_patpict = " + _SqlTextLiteral(_BELLATIA_Main_Config.PatientData_PNUM + image2.Extension) + " where "
                        _updatecomand = _updatecomand & " nummer = " & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
                        DB_Command(_updatecomand, "U", Nothing)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FilePatBild")
                    End Try

                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Wraps a value as an SQL text literal and doubles each single quote; Nothing becomes '' and
    ''' x'1.jpg becomes 'x''1.jpg'.
    ''' </summary>
    Private Shared Function _SqlTextLiteral(ByVal value As String) As String
        If value Is Nothing Then value = ""
        Return "'" & value.Replace("'", "''") & "'"
    End Function
    ''' <summary>
    ''' Removes the patient picture named in PatientData_Picture from Datenpfad, then clears the
    ''' name in the table for SoftDent and VDDSMedia when a patient number is set.
    ''' </summary>
    Public Sub _file_patbild_Del()
        Dim _updatecomand As String = ""
        Dim image2 As System.IO.FileInfo = Nothing

        Dim filemove As String = _BELLATIA_Main_Config.Datenpfad
        filemove = filemove + _BELLATIA_Main_Config.PatientData_Picture
        image2 = New System.IO.FileInfo(filemove)
        Try
            ' FileInfo.Delete does not throw for a file that does not exist, so a missing picture
            ' gives no message.
            image2.Delete()


        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FilePatbildDel")
        End Try

        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Or _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia" Then
            If _BELLATIA_Main_Config.PatientData_PNUM <> 0 Then
                _updatecomand = "Update patient set verw_patpict = NULL where "
                _updatecomand = _updatecomand & " nummer = " & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
                DB_Command(_updatecomand, "U", Nothing)
            End If
        End If
    End Sub
    Private Sub PatientenbildEntfernenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PatientenbildEntfernenToolStripMenuItem.Click
        _file_patbild_Del()
        UcoPatient1._Patient_Daten_Bild_laden()
    End Sub
    ''' <summary>
    ''' Deletes the current patient after a confirmation. It removes the table row, the folder and
    ''' the image records, clears the patient values, and then reruns startup.
    ''' </summary>
    Private Sub PatientLoschenToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles PatientLoschenToolStripMenuItem.Click
        Dim image2 As System.IO.FileInfo = Nothing
        Dim _Answer As Int32

        If _BELLATIA_Main_Config.PatientData_PNUM = 0 Then Exit Sub

        Sprache_lesen("EDAVMain_PatientLoschenToolStripMenuItem_1")
        _Answer = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _BELLATIA_Sprache.Title)

        If _Answer = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim _Text As String = ""
        Try
            _Text = _Text + "delete from patient where patnummer = " + _BELLATIA_Main_Config.PatientData_PNUM
            DB_Open()
            DB_Command(_Text, "D", Nothing)
            _Text = ""

            ' Deletes, recursively, the directory that FileInfo reports for Datenpfad, together
            ' with every file and sub-folder in it.
            image2 = New System.IO.FileInfo(_BELLATIA_Main_Config.Datenpfad)
            image2.Directory.Delete(True)
            image2 = Nothing
            _pic_infos_delete_Patient()
            _BELLATIA_Main_Config.PatientData_PNUM = 0
            _BELLATIA_Main_Config.VDDSMEDIA_File = ""


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "PatDel")
        End Try
        ' Runs even when the deletion failed. Because the sender is this menu item, Load skips
        ' reading a patient from the interface.
        frmMain_Load(sender, e)
    End Sub
    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        frm_INFO.ShowDialog(Me)
    End Sub

    Private Sub LizenzToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles LizenzToolStripMenuItem.Click
        frm_Lizenz.ShowDialog(Me)
    End Sub
End Class
