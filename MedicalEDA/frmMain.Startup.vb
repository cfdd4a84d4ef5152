' Starts the main window and shuts it down again. Load first sets up logging and can end other
' running copies of the program. It then builds the user controls, sets the icons, restores the
' window position and checks the licence kernel. After that it loads language, settings and the
' database through _Startup, takes over a patient from the configured interface and opens the
' matching tab. Most steps read or fill the shared _BELLATIA_Main_Config, so the order matters:
' _CheckPatInterface needs the interface name that _Startup sets, and the tab choice needs the tab
' captions and patient data loaded before it. On close, the position is saved for the next start
' and the camera and database are released.
Option Explicit On
Option Infer Off
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Leadtools
Imports Leadtools.Twain
Imports Leadtools.WinForms
Imports Leadtools.Codecs
Imports Leadtools.ImageProcessing
Imports Leadtools.ImageProcessing.Core
Imports System.Security
Imports System.Diagnostics
Imports System.Reflection
Imports log4net
Imports System.Xml
Imports MedicalEDA.mdlEDAGLobal
Imports MedicalEDA.mdlVariablen
Imports MedicalEDA.mdlSprache

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole start sequence in a fixed order. It leaves early in two cases: the video
    ''' debug switch, before any settings are read, and an expired kernel, after the controls and
    ''' icons exist but before language, settings or database are loaded. In both cases the form
    ''' still opens.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '* About log4net:
        '* you can adjust the log level of the output-log-files with the file "Log4NetConfig.xml" in the application-folder
        '* for example, change "<level value="DEBUG"/>" to "<level value="FATAL"/>" to get only fatal error-log-entries written to the log-files
        '* log-files are written to the analog named folder within the application-folder
        _CommonLogger = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod.DeclaringType().ToString())
        ' Writes one test entry at each log4net level, lowest to highest. The configured level
        ' then decides how many of these five reach the log file; at FATAL only the last one
        ' appears.
        _CommonLogger.Debug("DEBUG")
        _CommonLogger.Info("INFO")
        _CommonLogger.Warn("WARN")
        _CommonLogger.Error("ERROR")
        _CommonLogger.Fatal("FATAL")

        '----------------------------------------------------------
        If Command() = "/SHOWVIDEOWINDOW" Then
            ' load debug form frm_DEBUG_Camwindows and camcontrol
            frm_DEBUG_VideoWindows.Show()
            ' The debug window replaces the whole normal start. Command() must be exactly this
            ' text, so other casing or extra arguments fall through to the normal start.
            Exit Sub
        End If

        'V1.3DEV 13.08.2011
        '----------------------------------------------------------
        _CheckLokalSettingsfile()

        'App Beenden
        Try
            Dim intAutoClose As Integer = 0
            intAutoClose = CInt(_ConfigIniItemlesen("EDAAutoClose", False))
            If intAutoClose = 0 Then
                Dim p As New Process()
                Dim myProcess As Process = Process.GetCurrentProcess()
                ' Matches by process name, so copies of the same program started from another
                ' folder are found too; the own process is excluded by comparing Ids.
                For Each Worker As Process In Process.GetProcessesByName(myProcess.ProcessName)
                    If Worker.Id <> myProcess.Id Then
                        ' Ends every other process with this program's name without asking, so
                        ' unsaved work in those copies is lost. Only runs when EDAAutoClose reads
                        ' as 0. A setting that CInt cannot convert throws, the Catch below logs
                        ' it, and no copy is closed.
                        Try
                            Worker.Kill()
                        Catch exKill As Exception
                            ' A copy that cannot be ended, for example one that has already
                            ' exited, is logged, and the loop goes on to the next one.
                            _CommonLogger.Error("Process " & Worker.Id & " could not be ended", exKill)
                        End Try
                    End If
                Next
            End If
        Catch ex As Exception
            ' Also catches failures while listing the processes. The start goes on either way.
            _CommonLogger.Error("EDAAutoClose", ex)
        End Try


        '----------------------------------------------------------
        _createControls()

        '----------------------------------------------------------
        _Layout._ChangeLayout = False
        ' _ChangeLayout was just set to False, so this call only assigns the normal icon set and
        ' returns before the dark colour scheme.
        _SetLayout()

        '----------------------------------------------------------
        _Windowpos()

        '----------------------------------------------------------

        Support.SetLicense()
        ' With an expired kernel nothing below runs: no settings, no database, no patient and no
        ' start tab.
        If Support.KernelExpired Then
            Exit Sub
        End If

        'Globale sachen
        '----------------------------------------------------------
        Dim _ListePublicMethods() As String = {}
        Dim _UnlockSupport As New UnlockSupport
        ' The list of public methods handed over is empty.
        _UnlockSupport.Unlock(Nothing, _ListePublicMethods)

        '----------------------------------------------------------
        _Startup_Sprache()

        '----------------------------------------------------------
        _FirstProgrammStart()

        '----------------------------------------------------------
        Sprache_setzen()

        ' Must run before _CheckPatInterface, which decides by the PatientDataInterface value that
        ' _Startup reads from the settings.
        _Startup(sender, e)

        ' The patient interface is skipped only when the sender is that menu item. From the form's
        ' own Load event the sender is the form, so the interface is always checked there.
        If sender.name = "PatientLoschenToolStripMenuItem" Then
        Else
            _CheckPatInterface(sender, e)
        End If

        _PfadeSetzen(1, 0)

        '----------------------------------------------------------
        ' erster start---------
        _BELLATIA_Main_Config.config_nach_erststart = False

        ' config_nach_erststart was reset just above, so it is True only for a start that
        ' _FirstProgrammStart marked as the first one.
        If _BELLATIA_Main_Config._ersterstart = True Then
            _BELLATIA_Main_Config.config_nach_erststart = True

            ' Sprache_lesen fills _BELLATIA_Sprache.Text and .Title for the given key, and the
            ' message box below shows them.
            Sprache_lesen("EDAMain_ErsteKonfig")
            MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Information, _BELLATIA_Sprache.Title)
        End If

        '----------------------------------------------------------
        '03.05.2011
        Sprache_setzen()

        _Lizenz_laden()

        '----------------------------------------------------------
        Me.Text = _BELLATIA_Main_Config.Applicationname

        '----------------------------------------------------------
        _BELLATIA_Main_Config._currentFolder = Nothing
        ' Clears the folder, file and cancel state before any tab is opened.
        _BELLATIA_Main_Config._currentFileName = Nothing
        _BELLATIA_Main_Config._cancelLoading = False

        '----------------------------------------------------------
        '06.02.2015
        'Wenn Tab Patient nicht da ist können wir zugreifen und Params auswerten bzw am letzten Tab bleiben!
        'start tab default = EDA starten
        If btn_Tab_Patient.Enabled = False Or btn_Tab_Patient.Visible = False Then
            ' If the patient tab cannot be used, for example after the "Parameter" interface has
            ' hidden it, the first tab always opens and StartupWindow is ignored.
            btn_Menu_1.PerformClick()
        Else
            ' StartupWindow holds a tab caption and is compared with the texts that _Startup
            ' loaded. If StartupWindow equals btn_Menu_3.Text, the third tab opens. An empty or
            ' unknown value opens the first tab. If two tabs share a caption, the lower-numbered
            ' one wins, because Select Case takes the first match.
            If _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia" And Len(_BELLATIA_Main_Config.VDDSMEDIA_File) > 0 Then
                Select Case _BELLATIA_Main_Config.StartupWindow
                    Case "" : btn_Menu_1.PerformClick()
                    Case btn_Menu_1.Text : btn_Menu_1.PerformClick()
                    Case btn_Menu_2.Text : btn_Menu_2.PerformClick()
                    Case btn_Menu_3.Text : btn_Menu_3.PerformClick()
                    Case btn_Menu_4.Text : btn_Menu_4.PerformClick()
                    Case btn_Menu_5.Text : btn_Menu_5.PerformClick()
                    Case btn_Menu_6.Text : btn_Menu_6.PerformClick()
                    Case btn_Menu_7.Text : btn_Menu_7.PerformClick()
                    Case btn_Menu_8.Text : btn_Menu_8.PerformClick()
                    Case btn_Menu_9.Text : btn_Menu_9.PerformClick()
                    Case btn_Menu_10.Text : btn_Menu_10.PerformClick()
                    Case Else
                        btn_Menu_1.PerformClick()
                End Select
            ElseIf _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" And _BELLATIA_Main_Config.PatientData_PNUM > 0 Then
                Select Case _BELLATIA_Main_Config.StartupWindow
                    Case "" : btn_Menu_1.PerformClick()
                    Case btn_Menu_1.Text : btn_Menu_1.PerformClick()
                    Case btn_Menu_2.Text : btn_Menu_2.PerformClick()
                    Case btn_Menu_3.Text : btn_Menu_3.PerformClick()
                    Case btn_Menu_4.Text : btn_Menu_4.PerformClick()
                    Case btn_Menu_5.Text : btn_Menu_5.PerformClick()
                    Case btn_Menu_6.Text : btn_Menu_6.PerformClick()
                    Case btn_Menu_7.Text : btn_Menu_7.PerformClick()
                    Case btn_Menu_8.Text : btn_Menu_8.PerformClick()
                    Case btn_Menu_9.Text : btn_Menu_9.PerformClick()
                    Case btn_Menu_10.Text : btn_Menu_10.PerformClick()
                    Case Else
                        btn_Menu_1.PerformClick()
                End Select
            ElseIf _BELLATIA_Main_Config.PatientDataInterface = "GDT" And Len(_BELLATIA_Main_Config.VDDSMEDIA_File) > 0 Then
                Select Case _BELLATIA_Main_Config.StartupWindow
                    Case "" : btn_Menu_1.PerformClick()
                    Case btn_Menu_1.Text : btn_Menu_1.PerformClick()
                    Case btn_Menu_2.Text : btn_Menu_2.PerformClick()
                    Case btn_Menu_3.Text : btn_Menu_3.PerformClick()
                    Case btn_Menu_4.Text : btn_Menu_4.PerformClick()
                    Case btn_Menu_5.Text : btn_Menu_5.PerformClick()
                    Case btn_Menu_6.Text : btn_Menu_6.PerformClick()
                    Case btn_Menu_7.Text : btn_Menu_7.PerformClick()
                    Case btn_Menu_8.Text : btn_Menu_8.PerformClick()
                    Case btn_Menu_9.Text : btn_Menu_9.PerformClick()
                    Case btn_Menu_10.Text : btn_Menu_10.PerformClick()
                    Case Else
                        btn_Menu_1.PerformClick()
                End Select
            Else
                ' No patient was handed over, so the patient tab opens for choosing one.
                btn_Tab_Patient.PerformClick()
            End If
        End If
        ' Fills the status bar only after the interface and the tab clicks have had their chance
        ' to set the patient data.
        StausBarSetzen()
        _BELLATIA_Main_Config._CurrentWindow = ""

        ' register HID DLL here TEST
        Call HIDDLLInterface.ConnectToHID(Me.Handle.ToInt32()) ' only the first chance
        ' The timer ticks every 2000 ms, that is every two seconds. Setting Enabled to True
        ' already starts it; Start does the same again.
        Timer1.Interval = 2000
        Timer1.Enabled = True
        Timer1.Start()

        _lizenz_demo_check("BASIS", True)

        'V1.1=>
        '15.05.2011
        If _BELLATIA_Main_Config.config_nach_erststart = True Then
            ' The first-start mark is passed on to _ausf only at the end of Load, after the start
            ' tab has been opened.
            _BELLATIA_Main_Config.config_nach_erststart_ausf = True
        End If


        '03.11.2015
        'VDDSMedia "INFO" gesetzt ? Bildinfo bei Start Anzeigen! und Beenden
        If _BELLATIA_Main_Config.VDDSMEDIA_INFO = 1 And _BELLATIA_Main_Config.VDDSMEDIA_MAKEMMOS = 1 Then
            ' With both VDDS flags set to 1, the pictures of the current patient number are
            ' exported and the main window closes right away, without waiting for any input.
            _VDDS_BildExport(1, _BELLATIA_Main_Config.PatientData_PNUM)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Builds the patient, thumbnail, list-info and selected-images controls at run time, docks
    ''' them into the split containers and wires their events. Under On Error Resume Next, a step
    ''' that fails is skipped and the next one still runs.
    ''' </summary>
    Private Sub _createControls()
        On Error Resume Next
        '---------------------------------------------------
        UcoPatient1 = New UcoPatient
        splContainer.Panel1.Controls.Add(UcoPatient1)
        UcoPatient1.Dock = DockStyle.Fill
        UcoPatient1.AllowDrop = True
        ' The patient control and the thumbnail viewer share Panel1 and both fill it. The one
        ' brought to front last, the thumbnail viewer, is the one shown at first.
        UcoPatient1.BringToFront()
        AddHandler UcoPatient1.btnClose, AddressOf UcoPatient1_btnClose
        AddHandler UcoPatient1.PatChange, AddressOf UcoPatient1_PatChange

        '---------------------------------------------------
        UcoThumbnailViewer1 = New UcoThumbnailViewer
        splContainer.Panel1.Controls.Add(UcoThumbnailViewer1)
        UcoThumbnailViewer1.Dock = DockStyle.Fill
        UcoThumbnailViewer1.AllowDrop = True
        UcoThumbnailViewer1.BringToFront()
        AddHandler UcoThumbnailViewer1.btnClose, AddressOf UcoThumbnailViewer1_btnClose
        AddHandler UcoThumbnailViewer1.btnSamplesClicked, AddressOf UcoThumbnailViewer1_btnSamplesClicked
        AddHandler UcoThumbnailViewer1.LoadImageListInfoEvent, AddressOf UcoThumbnailViewer1_LoadImageListInfoEvent
        AddHandler UcoThumbnailViewer1.LoadImagesEvent, AddressOf UcoThumbnailViewer1_LoadImagesEvent
        AddHandler UcoThumbnailViewer1.SplitterSizeChanged, AddressOf UcoThumbnailViewer1_SplitterSizeChanged
        AddHandler UcoThumbnailViewer1.Browserclick, AddressOf UcoThumbnailViewer1_Browserclick

        '---------------------------------------------------
        UcoImageListInfo2 = New UcoImageListInfo
        SplitContainer1.Panel1.Controls.Add(UcoImageListInfo2)
        UcoImageListInfo2.Dock = DockStyle.Fill
        UcoImageListInfo2.AllowDrop = True
        UcoImageListInfo2._ListInfoInhalt = "DEMO"
        UcoImageListInfo2.BringToFront()
        ' Both list-info controls report selections to the same handler; they differ only in their
        ' _ListInfoInhalt value, "DEMO" here and "IMAGE" below.
        AddHandler UcoImageListInfo2._ListInfoAfterSelect, AddressOf UcoImageListInfo1__ListInfoAfterSelect

        '---------------------------------------------------
        UcoImageListInfo1 = New UcoImageListInfo
        SplitContainer2.Panel1.Controls.Add(UcoImageListInfo1)
        ' Docked to the top with a height of 100, this control takes a 100-pixel strip of Panel1
        ' instead of filling it.
        UcoImageListInfo1.Dock = DockStyle.Top
        UcoImageListInfo1.AllowDrop = True
        UcoImageListInfo1._ListInfoInhalt = "IMAGE"
        UcoImageListInfo1.BringToFront()
        UcoImageListInfo1.Height = 100
        AddHandler UcoImageListInfo1._ListInfoAfterSelect, AddressOf UcoImageListInfo1__ListInfoAfterSelect

        '---------------------------------------------------
        UcoSelectedImages1 = New UcoSelectedImages
        SplitContainer2.Panel2.Controls.Add(UcoSelectedImages1)
        UcoSelectedImages1.BringToFront()
        UcoSelectedImages1.Dock = DockStyle.Fill
        AddHandler UcoSelectedImages1._ImageAddButton, AddressOf UcoSelectedImages1_ImageAddButton
        UcoSelectedImages1._init()

    End Sub

    ''' <summary>
    ''' When the add button of the selected-images control fires, the items currently selected in
    ''' the thumbnail viewer are added to it.
    ''' </summary>
    Private Sub UcoSelectedImages1_ImageAddButton()
        UcoSelectedImages1._AddSelectedItemsSelectedImages(UcoThumbnailViewer1._GetSelectedItems)
    End Sub

    ''' <summary>
    ''' All four known interface values pass the command line to the patient control; only
    ''' "Parameter" also hides the patient tab, which later makes Load open the first tab. Any other
    ''' value, including an empty one, takes no patient from outside.
    ''' </summary>
    Private Sub _CheckPatInterface(sender As Object, e As EventArgs)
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
    ''' Chooses the icon set, V_ImageList1 for the normal layout or M_ImageList1 for the changed
    ''' one, and assigns the icons. The dark colours and font below are applied only when
    ''' _ChangeLayout is True.
    ''' </summary>
    Private Sub _SetLayout()
        On Error Resume Next
        If _Layout._ChangeLayout = False Then
            _CurrentImageListe = V_ImageList1
        Else
            _CurrentImageListe = M_ImageList1
        End If

        btn_Tab_Patient.Image = _CurrentImageListe.Images("patient_32.png")

        DruckenToolStripMenuItem.Image = _CurrentImageListe.Images("printer2_32.png")
        ExportierenToolStripMenuItem.Image = _CurrentImageListe.Images("export_32.png")
        BeendenToolStripMenuItem.Image = _CurrentImageListe.Images("exit_32.png")

        EinstellungToolStripMenuItem.Image = _CurrentImageListe.Images("window_gear_32.png")
        LizenzToolStripMenuItem.Image = _CurrentImageListe.Images("keys_32.png")
        ' Normal layout: the icons are all that change; controls and menus keep their designer
        ' colours.
        If _Layout._ChangeLayout = False Then Exit Sub
        '-------------------------------------------------------------------------------------
        _Layout._Backcolor = Color.Black
        _Layout._Forecolor = Color.White

        _Layout._MenuStripBackcolor = Color.Black
        _Layout._MenuStripForecolor = Color.White
        _Layout._StatusStripBackcolor = Color.Black
        _Layout._StatusStripForecolor = Color.White
        _Layout._LabelBackcolor = Color.Black
        _Layout._LabelForecolor = Color.White
        _Layout._TextboxBackcolor = Color.Black
        _Layout._TextboxForecolor = Color.White
        _Layout._ComboboxBackcolor = Color.Black
        _Layout._ComboboxForecolor = Color.White
        _Layout._CheckboxBackcolor = Color.Black
        _Layout._CheckboxForecolor = Color.White
        _Layout._ButtonBackcolor = Color.Black
        _Layout._ButtonForecolor = Color.White
        _Layout._DataGridViewBackcolor = Color.Black
        _Layout._DataGridViewForecolor = Color.White

        _Layout._FormBackColor = Color.Black
        _Layout._Font = New Font("Segoe UI", 10, FontStyle.Regular)

        Me.BackColor = _Layout._FormBackColor
        ' Reaches only controls placed directly on the form; controls inside containers are not
        ' visited by this loop. Types are compared exactly, so a class derived from Label, for
        ' example, takes the Else branch and gets the general colours.
        For Each _ctl As Control In Me.Controls
            _ctl.Font = _Layout._Font
            If _ctl.GetType = GetType(Windows.Forms.Label) Then
                _ctl.BackColor = _Layout._LabelBackcolor
                _ctl.ForeColor = _Layout._LabelForecolor
            ElseIf _ctl.GetType = GetType(Windows.Forms.TextBox) Then
                _ctl.BackColor = _Layout._TextboxBackcolor
                _ctl.ForeColor = _Layout._TextboxForecolor
            ElseIf _ctl.GetType = GetType(Windows.Forms.CheckBox) Then
                _ctl.BackColor = _Layout._CheckboxBackcolor
                _ctl.ForeColor = _Layout._CheckboxForecolor
            ElseIf _ctl.GetType = GetType(Windows.Forms.ComboBox) Then
                _ctl.BackColor = _Layout._ComboboxBackcolor
                _ctl.ForeColor = _Layout._ComboboxForecolor
            ElseIf _ctl.GetType = GetType(Windows.Forms.Button) Then
                _ctl.BackColor = _Layout._ButtonBackcolor
                _ctl.ForeColor = _Layout._ButtonForecolor
            ElseIf _ctl.GetType = GetType(Windows.Forms.DataGridView) Then
                _ctl.BackColor = _Layout._DataGridViewBackcolor
                _ctl.ForeColor = _Layout._DataGridViewForecolor
            Else
                _ctl.BackColor = _Layout._Backcolor
                _ctl.ForeColor = _Layout._Forecolor
            End If
        Next _ctl

        ' Menu and status items are not part of Me.Controls, so each strip and each dropdown is
        ' recoloured in its own loop.
        For Each _TopMenu As ToolStripItem In tlsTopMenu.Items
            _TopMenu.BackColor = _Layout._Backcolor
            _TopMenu.ForeColor = _Layout._Forecolor
            _TopMenu.Font = _Layout._Font
        Next _TopMenu

        MenuStrip1.BackColor = _Layout._MenuStripBackcolor
        MenuStrip1.ForeColor = _Layout._MenuStripForecolor

        For Each _MenuStrip1 As ToolStripItem In MenuStrip1.Items
            _MenuStrip1.BackColor = _Layout._MenuStripBackcolor
            _MenuStrip1.ForeColor = _Layout._MenuStripForecolor
            _MenuStrip1.Font = _Layout._Font
        Next _MenuStrip1

        ' Only the first level of each dropdown is recoloured; items in deeper submenus keep their
        ' colours.
        For Each _DateiToolStripMenuItem As ToolStripItem In DateiToolStripMenuItem.DropDownItems
            _DateiToolStripMenuItem.BackColor = _Layout._MenuStripBackcolor
            _DateiToolStripMenuItem.ForeColor = _Layout._MenuStripForecolor
            _DateiToolStripMenuItem.Font = _Layout._Font
        Next _DateiToolStripMenuItem

        For Each _BearbeitenToolStripMenuItem As ToolStripItem In BearbeitenToolStripMenuItem.DropDownItems
            _BearbeitenToolStripMenuItem.BackColor = _Layout._MenuStripBackcolor
            _BearbeitenToolStripMenuItem.ForeColor = _Layout._MenuStripForecolor
            _BearbeitenToolStripMenuItem.Font = _Layout._Font
        Next _BearbeitenToolStripMenuItem

        For Each _OptionenToolStripMenuItem As ToolStripItem In OptionenToolStripMenuItem.DropDownItems
            _OptionenToolStripMenuItem.BackColor = _Layout._MenuStripBackcolor
            _OptionenToolStripMenuItem.ForeColor = _Layout._MenuStripForecolor
            _OptionenToolStripMenuItem.Font = _Layout._Font
        Next _OptionenToolStripMenuItem

        For Each _ToolStripMenuItem1 As ToolStripItem In ToolStripMenuItem1.DropDownItems
            _ToolStripMenuItem1.BackColor = _Layout._MenuStripBackcolor
            _ToolStripMenuItem1.ForeColor = _Layout._MenuStripForecolor
            _ToolStripMenuItem1.Font = _Layout._Font
        Next _ToolStripMenuItem1

        For Each _VerschiebenToolStripMenuItem As ToolStripItem In VerschiebenToolStripMenuItem.DropDownItems
            _VerschiebenToolStripMenuItem.BackColor = _Layout._MenuStripBackcolor
            _VerschiebenToolStripMenuItem.ForeColor = _Layout._MenuStripForecolor
            _VerschiebenToolStripMenuItem.Font = _Layout._Font
        Next _VerschiebenToolStripMenuItem

        For Each _BackupToolStripMenuItem As ToolStripItem In BackupToolStripMenuItem.DropDownItems
            _BackupToolStripMenuItem.BackColor = _Layout._MenuStripBackcolor
            _BackupToolStripMenuItem.ForeColor = _Layout._MenuStripForecolor
            _BackupToolStripMenuItem.Font = _Layout._Font
        Next _BackupToolStripMenuItem

        For Each _ZuBeispieleToolStripMenuItem As ToolStripItem In ZuBeispieleToolStripMenuItem.DropDownItems
            _ZuBeispieleToolStripMenuItem.BackColor = _Layout._MenuStripBackcolor
            _ZuBeispieleToolStripMenuItem.ForeColor = _Layout._MenuStripForecolor
            _ZuBeispieleToolStripMenuItem.Font = _Layout._Font
        Next _ZuBeispieleToolStripMenuItem

        StatusStrip1.BackColor = _Layout._StatusStripBackcolor
        StatusStrip1.ForeColor = _Layout._StatusStripForecolor

        For Each StatusStrip As ToolStripItem In StatusStrip1.Items
            StatusStrip.BackColor = _Layout._StatusStripBackcolor
            StatusStrip.ForeColor = _Layout._StatusStripForecolor
            StatusStrip.Font = _Layout._Font
        Next StatusStrip

    End Sub

    ''' <summary>
    ''' Builds the patient text from number, last name, first name, birth date and sex, joined by
    ''' two spaces. With patient number 42 and all other fields empty, the result is "42" followed
    ''' by eight spaces.
    ''' </summary>
    Private Sub StausBarSetzen()
        On Error Resume Next

        _PatientData.Text = _BELLATIA_Main_Config.PatientData_PNUM & "  "
        _PatientData.Text = _PatientData.Text & _BELLATIA_Main_Config.PatientData_NNAM & "  "
        _PatientData.Text = _PatientData.Text & _BELLATIA_Main_Config.PatientData_VNAM & "  "
        _PatientData.Text = _PatientData.Text & _BELLATIA_Main_Config.PatientData_GEB & "  "
        _PatientData.Text = _PatientData.Text & _BELLATIA_Main_Config.PatientData_SEX

        ' A serial number of 0 counts as unlicensed and shows this fixed text, which is not taken
        ' from the language tables.
        If _BELLATIA_Main_Config.LizenzSerNr = 0 Then
            _Lizenz.Text = "Nicht Lizenziert - DEMO"
            '09.02.2018 für Demoversion auch starten !
            _lizenz_demo_check("BASIS-Statusbar", True)
        Else
            _Lizenz.Text = _BELLATIA_Main_Config.LizenzText
        End If
    End Sub

    ''' <summary>
    ''' Restores the main window position saved by FormClosing.
    ''' </summary>
    Private Sub _Windowpos()
        On Error Resume Next
        Dim pos As Integer

        pos = Me.Left
        ' Reading the current position first matters: if the setting is missing or not a number,
        ' CInt raises an error, On Error Resume Next skips this assignment, and pos keeps the
        ' current value, so the window stays where it is.
        pos = CInt(_ConfigIniItemlesen("Pos_Main_Left", False))
        Me.Left = pos

        pos = Me.Top
        pos = CInt(_ConfigIniItemlesen("Pos_Main_Top", False))
        Me.Top = pos
    End Sub

    Private Sub _Containerpos()
    End Sub

    ''' <summary>
    ''' Loads the settings from EDA.ini (and the program name from info.set) into
    ''' _BELLATIA_Main_Config, opens the database, brings its schema up to date and loads what
    ''' comes from it: the settings password, the tab and sample captions. Load runs it after the
    ''' language and first-start handling; the settings dialog runs it again after OK. A value
    ''' that is missing or does not convert leaves the field as it was.
    ''' </summary>
    Private Sub _Startup(sender As Object, e As EventArgs)
        On Error Resume Next
        With _BELLATIA_Main_Config
            .Applicationname = EDACFG_lesen("AppName")
            .MEDAVersion = Val(_ConfigIniItemlesen("MEDAVersion"))
            .PatientDataInterface = _ConfigIniItemlesen("PatientDataInterface")
            .Datenpfad = _ConfigIniItemlesen("Datenpfad")
            ' Appends a backslash when it is missing, so "D:\Daten" becomes "D:\Daten\". For an
            ' empty path, Mid gets start position 0 and raises an error; On Error Resume Next
            ' skips the statement and the path stays empty.
            If Mid(.Datenpfad, Len(.Datenpfad), 1) <> "\" Then .Datenpfad &= "\"
            ' The database path and the picture path both start as the data folder.
            .Datenbankpfad = .Datenpfad
            .Datenpfad_bilder = .Datenpfad
            ' An interface may name the practitioner later; until then it is practitioner 1.
            If .Behandler = 0 Then .Behandler = 1

            .Videoquelle1 = _VideoquelleLesen("")
            .Videoquelle2 = _VideoquelleLesen("_2")
            .Videoquelle3 = _VideoquelleLesen("_3")
            ' The current picture source and the current video source both start as the first
            ' source.
            .Videoquelle_Current = .Videoquelle1
            .Videoquelle_Video1 = _VideoquelleVideoLesen("")
            .Videoquelle_Video2 = _VideoquelleVideoLesen("_2")
            .Videoquelle_Video_Current = .Videoquelle_Video1

            .AutoImportPfad = _ConfigIniItemlesen("AutoImportPfad")
            .AutoImportPfad2 = _ConfigIniItemlesen("AutoImportPfad2")
            .AutoImportPfad3 = _ConfigIniItemlesen("AutoImportPfad3")
            .AutoImportPfad4 = _ConfigIniItemlesen("AutoImportPfad4")
            .AutoImportPfad5 = _ConfigIniItemlesen("AutoImportPfad5")
            .StartupWindow = _ConfigIniItemlesen("StartupWindow")
            .ArztPraxisname = _ConfigIniItemlesen("ArztPraxisname")
            ' CBool accepts "True" or "False" as well as numbers, so "1" gives True and "0" gives
            ' False.
            .Viewergroessemaximieren = CBool(_ConfigIniItemlesen("Viewergroessemaximieren"))
            .SortBrowserDesc = CBool(_ConfigIniItemlesen("SortBrowserDesc"))
            .BildanederungOrig = CBool(_ConfigIniItemlesen("BildanederungOrig"))
            .VideoAntiMoirree = CBool(_ConfigIniItemlesen("VideoAntiMoirree"))
            .VideoWhiteB = CBool(_ConfigIniItemlesen("VideoWhiteB"))
            .Videoexternerplayer = CBool(_ConfigIniItemlesen("Videoexternerplayer"))
            .WordDruckeSpeichern = CBool(_ConfigIniItemlesen("WordDruckeSpeichern"))
            .USBStroboLight = CBool(_ConfigIniItemlesen("USBStroboLight"))
            .VideoPostCompression = CBool(_ConfigIniItemlesen("VideoPostCompression"))
            .VDDSIgnorePRXNR = CBool(_ConfigIniItemlesen("VDDSIgnorePRXNR"))
            ' The Ant camera's library comes with the camera, in its folder beside the program.
            ._AntDLL = IO.File.Exists(Application.StartupPath & "\ANTCamOSDLL\ANTCamOSDLL1.dll")
        End With

        ' The database has to be open before the schema update and the loads below.
        DB_Open()
        ' Each call raises the schema by one step; it stops when the version no longer grows.
        Dim _dbversion As Integer
        Do
            ' Example: the version is 3, the update raises it to 4, so the loop runs again; this
            ' repeats until a call leaves the number unchanged. A call that fails under On Error
            ' Resume Next also leaves it unchanged and so ends the loop.
            _dbversion = _BELLATIA_Main_Config.dbversion
            _DbUpdate()
        Loop While _BELLATIA_Main_Config.dbversion > _dbversion
        _BELLATIA_Main_Config._ConfigKennwort = _Mandant_laden()
        ' The capture windows' light reads its start mode from these.
        _Strobo_ini_Laden()

        ' A tab without a caption is not shown.
        Dim _Tabs() As ToolStripButton = {btn_Menu_1, btn_Menu_2, btn_Menu_3, btn_Menu_4, btn_Menu_5, btn_Menu_6, btn_Menu_7, btn_Menu_8, btn_Menu_9, btn_Menu_10}
        ' The move menu (Datei > Verschieben) names the tabs too.
        Dim _TabMenus() As ToolStripMenuItem = {ToolStripMenuItem5, ToolStripMenuItem6, ToolStripMenuItem7, ToolStripMenuItem8, ToolStripMenuItem9, ToolStripMenuItem10, ToolStripMenuItem11, ToolStripMenuItem12, ToolStripMenuItem13, ToolStripMenuItem14}
        ' i counts tabs from 1 to 10, while the arrays start at 0, hence i - 1.
        For i As Integer = 1 To 10
            _Tabs(i - 1).Text = _TabReiter_laden(i)
            ' Trim makes a caption of only spaces count as empty, so such a tab is hidden too.
            _Tabs(i - 1).Visible = Len(Trim(_Tabs(i - 1).Text)) > 0
            ' The move menu entry copies the tab's caption and visibility, so it never offers a
            ' tab that is hidden.
            _TabMenus(i - 1).Text = _Tabs(i - 1).Text
            _TabMenus(i - 1).Visible = _Tabs(i - 1).Visible
        Next
        _Samples_laden()
    End Sub

    ''' <summary>
    ''' One picture source from the settings; _Nr is "" for the first, "_2" or "_3" for the others.
    ''' </summary>
    Private Function _VideoquelleLesen(_Nr As String) As VideoDeviceStruct
        On Error Resume Next
        Dim q As New VideoDeviceStruct
        q.Videoquelle = _ConfigIniItemlesen("Videoquelle" & _Nr)
        ' Val does not raise an error: "abc" gives 0 and "2.5" gives 2.5, whatever the system's
        ' decimal separator.
        q.VideoButtonVerzoegerung = Val(_ConfigIniItemlesen("VideoButtonVerzoegerung" & _Nr))
        q.VideoaufnahmeInterface = _ConfigIniItemlesen("VideoaufnahmeInterface" & _Nr)
        q.VideoaufnahmeInterface_Verzoegerung = _ConfigIniItemlesen("VideoaufnahmeInterface_Verzoegerung" & _Nr)
        q.BildTyp = _ConfigIniItemlesen("BildTyp" & _Nr)
        q.Videogroessemaximieren = CBool(_ConfigIniItemlesen("Videogroessemaximieren" & _Nr))
        q.VideoaufnahmeInterfaceFP = CBool(_ConfigIniItemlesen("VideoaufnahmeInterfaceFP" & _Nr))
        q.UVC_Device = CBool(_ConfigIniItemlesen("UVC_Device" & _Nr))
        Return q
    End Function

    ''' <summary>
    ''' One video source from the settings; _Nr is "" for the first, "_2" for the second.
    ''' </summary>
    Private Function _VideoquelleVideoLesen(_Nr As String) As VideoDeviceStructVideo
        On Error Resume Next
        Dim q As New VideoDeviceStructVideo
        q.Videoquelle_Video = _ConfigIniItemlesen("Videoquelle_Video" & _Nr)
        q.Videocompression = _ConfigIniItemlesen("Videocompression" & _Nr)
        q.Audiodevice = _ConfigIniItemlesen("audiodevice" & _Nr)
        q.Audiocodec = _ConfigIniItemlesen("Audiocodec" & _Nr)
        ' The interface keys carry "Video" before the number, for example
        ' "VideoaufnahmeInterfaceVideo_2", so they stay apart from the keys of the picture
        ' sources.
        q.VideoaufnahmeInterface = _ConfigIniItemlesen("VideoaufnahmeInterfaceVideo" & _Nr)
        q.Videogroessemaximieren_Video = CBool(_ConfigIniItemlesen("Videogroessemaximieren_Video" & _Nr))
        q.Audioaufnahme = CBool(_ConfigIniItemlesen("audioaufnahme" & _Nr))
        q.VideoaufnahmeInterfaceFP = CBool(_ConfigIniItemlesen("VideoaufnahmeInterfaceFPVideo" & _Nr))
        Return q
    End Function

    ''' <summary>
    ''' Saves the window position that _Windowpos reads at the next start (the restored position
    ''' when the window is maximized), then closes the camera DLL and the database.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Each step is tried on its own, so a failing save or camera release does not keep the
        ' database from being closed or the window from closing.
        On Error Resume Next
        Dim _Pos As Rectangle = Me.Bounds
        ' A maximized or minimized window reports its restored position; a minimized window's
        ' Bounds would lie far off screen.
        If Me.WindowState <> FormWindowState.Normal Then _Pos = Me.RestoreBounds
        _ConfigIniItemschreiben("Pos_Main_Left", _Pos.Left)
        _ConfigIniItemschreiben("Pos_Main_Top", _Pos.Top)

        UcoThumbnailViewer1._CamPortclose()
        ' The Ant camera library is released only if it was found at start.
        If _BELLATIA_Main_Config._AntDLL = True Then
            AntCam.loadFunctions_deinit()
            AntCam.deinit()
        End If
        DB_close()
    End Sub

    ''' <summary>
    ''' When the focus leaves the main window, the camera button port is freed for the window that
    ''' takes it.
    ''' </summary>
    Private Sub frmMain_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        UcoThumbnailViewer1._CamPortclose()
    End Sub

End Class
