Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.Drawing.Imaging


Imports Leadtools
Imports Leadtools.WinForms
Imports Leadtools.Codecs
Imports Leadtools.Drawing


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    Private Sub BackupToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem1.Click
        Dim x As String = ""
        Dim y As String = ""
        Dim Z As String = ""
        Dim objFolderBrowserDialog As FolderBrowserDialog
        Dim Rueckfrage As Integer

        'Wenn letzter Ordner in Datenpfad ein "\" haben, Pfad konvertieren
        x = _ConfigIniItemlesen("Datenpfad", False)
        ' The trailing backslash is dropped before quoting, e.g. "D:\Daten\" becomes "D:\Daten".
        If Mid(x, Len(x), 1) = "\" Then
            x = Mid(x, 1, Len(x) - 1)
        End If

        '************** Rückfrage an Benuter **************
        Sprache_lesen("EDAVMain_BackupToolStripMenuItem1_1")
        Rueckfrage = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title)
        If Rueckfrage = vbNo Then
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        objFolderBrowserDialog = New FolderBrowserDialog
        objFolderBrowserDialog.Description = "Backup"
        objFolderBrowserDialog.ShowNewFolderButton = False
        objFolderBrowserDialog.SelectedPath = "c:\"
        Try
            If objFolderBrowserDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Z = objFolderBrowserDialog.SelectedPath.ToString
                ' /i below tells xcopy the target is a folder, so it does not ask whether it is a
                ' file or a directory. A backslash before the closing quote would end the argument
                ' list unfinished where the arguments are split by shell rules.
                Z = Z & "\Backup"
                Z = """" & Z & """"
                x = """" & x & """"
                '*********** Daten in *.DB und Patientenbilder kopieren**********
                y = x & " " & Z & " /e /h /y /i"
                Dim DataProcess As New Process
                ' Process.Start does not wait, so a failing copy is not reported here.
                Process.Start("xcopy", y)
            End If
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Backup")
        End Try
    End Sub

    Private Sub RestoreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreToolStripMenuItem.Click
        DB_close()

        Dim x As String = ""
        Dim y As String = ""
        Dim Z As String = ""
        Dim b As String = ""
        Dim objFolderBrowserDialog As FolderBrowserDialog
        Dim Rueckfrage As Integer
        Dim MDB_File As System.IO.FileInfo = Nothing

        'Wenn letzter Ordner in Datenpfad ein "\" haben, Pfad konvertieren
        Z = _ConfigIniItemlesen("Datenpfad", False)
        If Mid(Z, Len(Z), 1) = "\" Then
            Z = Mid(Z, 1, Len(Z) - 1)
        End If

        '************** Rückfrage an Benuter **************
        Sprache_lesen("EDAVMain_RestoreToolStripMenuItem_1")
        Rueckfrage = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title)
        If Rueckfrage = vbNo Then
            Exit Sub
        End If
        '-----------------------------------------------------------------------------

        objFolderBrowserDialog = New FolderBrowserDialog
        objFolderBrowserDialog.Description = "Restore"
        objFolderBrowserDialog.ShowNewFolderButton = False
        objFolderBrowserDialog.SelectedPath = "c:\"
        Try
            If objFolderBrowserDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                x = objFolderBrowserDialog.SelectedPath.ToString
                b = x & "\" & _BELLATIA_Main_Config.Behandler
                '************** Datenbankdatei prüfen ob exisistiert *****************
                MDB_File = New FileInfo(b)
                ' A path that does not exist reads back with all attribute bits set. If the
                ' practice folder is missing from the chosen location, nothing is copied.
                If MDB_File.Attributes = &HFFFFFFFF Then
                    MDB_File = Nothing
                    Sprache_lesen("EDAVMain_RestoreToolStripMenuItem_2")
                    MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Information, _BELLATIA_Sprache.Title)
                    Exit Sub
                End If

                x = """" & x
                Z = """" & Z
                '*********** Daten in *.DB und Patientenbilder kopieren**********
                y = x & "\*.mdb" & """" & " " & Z & Chr(34) & " /e /h /y "
                Dim DataProcess As New Process
                Process.Start("xcopy", y)
                ' The practice folder is copied to Datenpfad\Behandler, e.g. "E:\Sich\3" to
                ' "D:\Daten\3". Both xcopy runs are started without waiting, so they can overlap
                ' and can still be running when this handler returns.
                y = """" & b & """" & " " & Z & "\" & _BELLATIA_Main_Config.Behandler & Chr(34) & " /e /h /y "
                Process.Start("xcopy", y)

            End If
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Restore")
        End Try
    End Sub

    Private Sub AlsPatientenbildVerwendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlsPatientenbildVerwendenToolStripMenuItem.Click
        _file_patbild()
        UcoPatient1._Patient_Daten_Bild_laden()
    End Sub
    Public Sub _file_patbild()
        Dim FILINFO_ZIELBILD As System.IO.FileInfo = Nothing
        Dim FILINFO_PATBILD As System.IO.FileInfo = Nothing

        Dim x As Integer
        Dim y As String
        Dim RastImageListItem As Leadtools.WinForms.RasterImageListItemCollection = Nothing
        RastImageListItem = UcoThumbnailViewer1._GetSelectedItems

        y = ""
        Dim LTstr As String = ""
        Dim strsql As String

        ' With nothing selected it returns silently. More than one selected image is refused, so
        ' the loop below always runs once.
        If RastImageListItem.Count = 0 Then Exit Sub
        If RastImageListItem.Count > 1 Then
            MsgBox("Es darf nur 1 Bild markiert werden!", MsgBoxStyle.Information, "Patientenbild")
            Exit Sub
        End If

        For x = 0 To RastImageListItem.Count - 1
            FILINFO_ZIELBILD = New System.IO.FileInfo(ThumNailExtentfernen(RastImageListItem.Item(x).FileName.ToString))
            strsql = _BELLATIA_Main_Config.Datenpfad
            ' The portrait is stored as the patient number plus the source extension, e.g. PNUM 42
            ' and "x.jpg" give Datenpfad & "42.jpg". Only that name goes into PatientData_Picture,
            ' and _file_patbild_Del rebuilds the path from Datenpfad.
            strsql = strsql & _BELLATIA_Main_Config.PatientData_PNUM & FILINFO_ZIELBILD.Extension
            Try
                ' An existing portrait with the same name is overwritten.
                FILINFO_ZIELBILD.CopyTo(strsql, True)
                _BELLATIA_Main_Config.PatientData_Picture = ""
                _BELLATIA_Main_Config.PatientData_Picture = _BELLATIA_Main_Config.PatientData_PNUM & FILINFO_ZIELBILD.Extension
                If _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia" Then
                    ' Single quotes are doubled so the name stays one SQL string literal.
                    LTstr = "Update patient set verw_patpict = '" & Replace(_BELLATIA_Main_Config.PatientData_PNUM & FILINFO_ZIELBILD.Extension, "'", "''") & "' where "
                    LTstr = LTstr & " nummer = " & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
                    DB_Command(LTstr, "U", Nothing)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FilePatbild")
            End Try
        Next

        'SoftDent
        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then
            If _BELLATIA_Main_Config.PatientData_PNUM <> 0 Then
                FILINFO_PATBILD = New System.IO.FileInfo(_BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis)
                If FILINFO_PATBILD.Directory.Exists = True Then
                    strsql = _BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis
                    strsql = strsql & _BELLATIA_Main_Config.PatientData_PNUM & FILINFO_ZIELBILD.Extension

                    Try
                        FILINFO_ZIELBILD.CopyTo(strsql, True)

                        LTstr = "Update patient set verw_patpict = '" & Replace(_BELLATIA_Main_Config.PatientData_PNUM & FILINFO_ZIELBILD.Extension, "'", "''") & "' where "
                        LTstr = LTstr & " nummer = " & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
                        DB_Command(LTstr, "U", Nothing)


                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FilePatBild")

                    End Try
                End If
            End If
        End If


    End Sub

    Public Sub _file_patbild_Del()
        Dim FILINFO_ZIELBILD As System.IO.FileInfo
        Dim strsql As String = ""
        Dim LTstr As String = ""

        strsql = _BELLATIA_Main_Config.Datenpfad
        strsql = strsql & _BELLATIA_Main_Config.PatientData_Picture
        FILINFO_ZIELBILD = New System.IO.FileInfo(strsql)
        Try
            ' FileInfo.Delete raises no error when the file does not exist, so removing an absent
            ' portrait shows no message.
            FILINFO_ZIELBILD.Delete()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "FilePatbildDel")
        End Try

        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Or _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia" Then
            ' The database entry is cleared only for a loaded patient, but the file delete above
            ' is tried in every case.
            If _BELLATIA_Main_Config.PatientData_PNUM <> 0 Then
                LTstr = "Update patient set verw_patpict = NULL where "
                LTstr = LTstr & " nummer = " & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
                DB_Command(LTstr, "U", Nothing)
            End If
        End If
    End Sub

    Private Sub PatientenbildEntfernenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientenbildEntfernenToolStripMenuItem.Click
        _file_patbild_Del()
        UcoPatient1._Patient_Daten_Bild_laden()

    End Sub

    Private Sub PatientLoschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientLoschenToolStripMenuItem.Click
        Dim Rueckfrage As Integer
        Dim strsql As String = ""
        Dim strPatDelnummer As String = ""
        Dim FileInfo As System.IO.FileInfo = Nothing


        ' Exits when no patient is loaded (PNUM 0).
        If Not _BELLATIA_Main_Config.PatientData_PNUM <> 0 Then Exit Sub
        strPatDelnummer = _BELLATIA_Main_Config.PatientData_PNUM
        ' Numbers of six or more digits are left as they are, e.g. 42 becomes "000042".
        While Len(strPatDelnummer) < 6
            strPatDelnummer = "0" & strPatDelnummer
        End While
        strPatDelnummer = strPatDelnummer & "\"
        ' Deletion only goes ahead when Datenpfad ends in this patient's folder. The last 7
        ' characters must equal the number padded to six digits plus a backslash, e.g. PNUM 42
        ' needs a path like "D:\Daten\000042\".
        If Mid(_BELLATIA_Main_Config.Datenpfad, Len(_BELLATIA_Main_Config.Datenpfad) - 6, 7) <> strPatDelnummer Then Exit Sub
        Sprache_lesen("EDAVMain_PatientLoschenToolStripMenuItem_1")
        Rueckfrage = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, _BELLATIA_Sprache.Title)
        If Rueckfrage = vbNo Then Exit Sub
        Try
            strsql = strsql & "delete from patient where patnummer = " & _BELLATIA_Main_Config.PatientData_PNUM
            DB_Open()
            DB_Command(strsql, "D", Nothing)
            strsql = ""
            ' FileInfo is built before Datenpfad changes on the next line, so it still points at
            ' the patient folder. Because that path ends in a backslash, its Directory is the
            ' patient folder itself, and Delete(True) removes it with all images.
            FileInfo = New System.IO.FileInfo(_BELLATIA_Main_Config.Datenpfad)
            _BELLATIA_Main_Config.Datenpfad = _BELLATIA_Main_Config.Datenpfad & "1\"
            FileInfo.Directory.Delete(True)
            FileInfo = Nothing
            _pic_infos_delete_Patient()
            _BELLATIA_Main_Config.PatientData_PNUM = 0
            _BELLATIA_Main_Config.VDDSMEDIA_File = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "PatDel")
        End Try
        ' This sits outside the Try, so the patient view is reloaded even when the delete failed.
        UcoPatient1.PatientenausSchnittstelle("", sender, e)
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        frm_INFO.ShowDialog(Me)
    End Sub

    Private Sub LizenzToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LizenzToolStripMenuItem.Click
        frm_Lizenz.ShowDialog(Me)
    End Sub

    Private Sub Tim_Signalcheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub StatusStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' A missing help file or no handler for .chm files produces no message.
        On Error Resume Next
        Dim x As String = ""

        ' Any language setting other than "Deutsch" (any case) gets the English help.
        If _ConfigIniItemlesen("Sprache", False).ToUpper = "DEUTSCH" Then
            x = Application.StartupPath & "\HELP\MedicalEDA_help_de.chm"
        Else
            x = Application.StartupPath & "\HELP\MedicalEDA_help_en.chm"
        End If

        Process.Start(x)
    End Sub

    Private Sub _PRXNR_Click(sender As System.Object, e As System.EventArgs) Handles _PRXNR.Click
        Dim prxNr As Integer = 0
        Dim prxEingabe As String = InputBox("Geben Sie eine gültige PRAXISNUMMER ein: ", "PRXNR", _BELLATIA_Main_Config.Behandler, -1, -1)
        ' A cancelled (empty) or non-numeric entry leaves the practice number unchanged.
        If Not IsNumeric(prxEingabe) Then Exit Sub
        ' Converting to Integer rounds a decimal entry to even, e.g. 12.5 becomes 12 and 13.5
        ' becomes 14.
        prxNr = prxEingabe
        If prxNr = 0 Then Exit Sub
        If prxNr = _BELLATIA_Main_Config.Behandler Then Exit Sub
        _BELLATIA_Main_Config.Behandler = prxNr
        Me._PRXNR.Text = "PRXNR:" & _BELLATIA_Main_Config.Behandler
        ' This runs only after Behandler holds the new number.
        _PfadeSetzen(1, 0)
    End Sub

    Private Sub btn_Menu_12_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub _OpenAntDll()
        Dim lv_return As AntCamOSDLL1.RETURN_TYPE_ENUM
        Dim lv_UserPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName().CodeBase)
        ' The camera library is loaded from the ANTCamOSDLL folder next to the program. The device
        ' and key callbacks are registered after the functions load and before
        ' loadFunctions_start.
        AntCam = New AntCamOSDLL1
        AntCam._antdllpath = Application.StartupPath & "\ANTCamOSDLL\"
        AntCam._antdllpathDLL = AntCam._antdllpath & "ANTCamOSDLL1.dll"

        lv_return = AntCam.loadDll(AntCam._antdllpathDLL)
        lv_return = AntCam.loadFunctions_init()
        lv_return = AntCam.loadFunctions_Callback()

        clbckDevAddedPtr = New AntCamOSDLL1.CLB_registerCLBCK_DeviceCallback(AddressOf Ant_deviceAdded)
        lv_return = AntCam.DeviceCallback(AntCamOSDLL1.DEVICE_CALLBACK_DEVICE_TYPE_ENUM.ANT_CAM_OS_DLL_01__CALLBACK_DEVICE_TYPE__DEVICE_ADDED, clbckDevAddedPtr)
        clbckDevRemovedPtr = New AntCamOSDLL1.CLB_registerCLBCK_DeviceCallback(AddressOf Ant_deviceRemoved)
        lv_return = AntCam.DeviceCallback(AntCamOSDLL1.DEVICE_CALLBACK_DEVICE_TYPE_ENUM.ANT_CAM_OS_DLL_01__CALLBACK_DEVICE_TYPE__DEVICE_REMOVED, clbckDevRemovedPtr)
        clbKeyManagerEventPtr = New AntCamOSDLL1.CLB_registerCLBCK_KeyManagerEvent(AddressOf Ant_keymanager)
        lv_return = AntCam.KeyManagerEvent(clbKeyManagerEventPtr)

        lv_return = AntCam.loadFunctions_start()
    End Sub

    Private Sub Ant_deviceAdded(ByVal serialNmb As String, ByRef blVersion As AntCamOSDLL1.BOOTLOADER_VERSION_STRUCT, ByRef fwVersion As AntCamOSDLL1.FIRMWARE_VERSION_STRUCT)

        Me.ToolStrip_Ant_Cam.Text = ""
        ' The Tag marks the camera state for the status label: "1" means attached, "0" means none.
        Me.ToolStrip_Ant_Cam.Tag = "0"
        Me.ToolStrip_Ant_Cam.Text = "Cam-SN: " & serialNmb
        Me.ToolStrip_Ant_Cam.Tag = "1"
        _BELLATIA_Main_Config._AntCamSerNr = serialNmb
    End Sub

    Public Sub Ant_CamMode(ByVal serialNmb As String, ByVal _Mode_Value As Integer)
        ' 1 selects picture mode and 2 video mode. Any other value switches the mode off.
        Select Case _Mode_Value
            Case 1
                ' The serialNmb argument is not used. Every camera command goes to
                ' _BELLATIA_Main_Config._AntCamSerNr, which the device-added callback sets and the
                ' device-removed callback clears.
                AntCam.function_Cam_Mode(_BELLATIA_Main_Config._AntCamSerNr, AntCamOSDLL1.TRIGGER_CAM_MODE_VALUE_ENUM.TRIGGER_CAM__MODE__VALUE__PICTURE)
            Case 2
                AntCam.function_Cam_Mode(_BELLATIA_Main_Config._AntCamSerNr, AntCamOSDLL1.TRIGGER_CAM_MODE_VALUE_ENUM.TRIGGER_CAM__MODE__VALUE__VIDEO)
            Case Else
                AntCam.function_Cam_Mode(_BELLATIA_Main_Config._AntCamSerNr, AntCamOSDLL1.TRIGGER_CAM_MODE_VALUE_ENUM.TRIGGER_CAM__MODE__VALUE__NONE)
        End Select
    End Sub

    Public Sub Ant_Whitebalance(ByVal serialNmb As String)
        AntCam.function_whitebalance(_BELLATIA_Main_Config._AntCamSerNr)
    End Sub

    Private Sub Ant_deviceRemoved(ByVal serialNmb As String, ByRef blVersion As AntCamOSDLL1.BOOTLOADER_VERSION_STRUCT, ByRef fwVersion As AntCamOSDLL1.FIRMWARE_VERSION_STRUCT)
        Me.ToolStrip_Ant_Cam.Text = ""
        Me.ToolStrip_Ant_Cam.Tag = "0"
        _BELLATIA_Main_Config._AntCamSerNr = ""
    End Sub

    Private Sub Ant_keymanager(ByVal serialNmb As String, ByVal _eventType As AntCamOSDLL1.KEY_MANAGER_EVENT_TYPE_ENUM, ByVal _function As AntCamOSDLL1.KEY_MANAGER_EVENT_FUNCTION_ENUM)
        Dim lv_eventtype As String = ""
        Dim lv_function As String = ""

        Select Case _eventType
            Case AntCamOSDLL1.KEY_MANAGER_EVENT_TYPE_ENUM.ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_TYPE__FUNCTION
                lv_eventtype = "Function"
            Case AntCamOSDLL1.KEY_MANAGER_EVENT_TYPE_ENUM.ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_TYPE__SIZE
                lv_eventtype = "Size"
        End Select

        Select Case _function
            Case AntCamOSDLL1.KEY_MANAGER_EVENT_FUNCTION_ENUM.ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_FUNCTION__VIDEO_START_STOPP
                lv_function = "Video_Start_Stop"
            Case AntCamOSDLL1.KEY_MANAGER_EVENT_FUNCTION_ENUM.ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_FUNCTION__TRIGGER_WHITE_BALANCE
                lv_function = "Whitebalance"
            Case AntCamOSDLL1.KEY_MANAGER_EVENT_FUNCTION_ENUM.ANT_CAM_OS_DLL_01__KEY_MANAGER_EVENT_FUNCTION__SIZE
                lv_function = "Size"
        End Select

        ' Only the video start/stop key acts, and only while the video window flag is set. Other
        ' events are mapped to text and then dropped.
        If lv_function = "Video_Start_Stop" And _BELLATIA_Main_Config._AntCam_VideoWindow = True Then
            frmVideo._VideoStartStop()
        End If
    End Sub

    Public Sub Ant_Cam_videoStateChange_Click(ByVal serialNmb As String, ByVal _Mode_Value As Integer)
        ' 0 stops, 1 starts and 2 pauses. Any other value also stops.
        Select Case _Mode_Value
            Case 0
                AntCam.function_Cam_videoStateChange(_BELLATIA_Main_Config._AntCamSerNr, AntCamOSDLL1.TRIGGER_CAM_VIDEO_STATE_CHANGE_VALUE_ENUM.TRIGGER_CAM__VIDEO_STATE_CHANGE__VALUE__STOP)
            Case 1
                AntCam.function_Cam_videoStateChange(_BELLATIA_Main_Config._AntCamSerNr, AntCamOSDLL1.TRIGGER_CAM_VIDEO_STATE_CHANGE_VALUE_ENUM.TRIGGER_CAM__VIDEO_STATE_CHANGE__VALUE__ACTIVE)
            Case 2
                AntCam.function_Cam_videoStateChange(_BELLATIA_Main_Config._AntCamSerNr, AntCamOSDLL1.TRIGGER_CAM_VIDEO_STATE_CHANGE_VALUE_ENUM.TRIGGER_CAM__VIDEO_STATE_CHANGE__VALUE__PAUSE)
            Case Else
                AntCam.function_Cam_videoStateChange(_BELLATIA_Main_Config._AntCamSerNr, AntCamOSDLL1.TRIGGER_CAM_VIDEO_STATE_CHANGE_VALUE_ENUM.TRIGGER_CAM__VIDEO_STATE_CHANGE__VALUE__STOP)
        End Select

    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The ini item works as a request flag. It is reset to "0" before the white balance runs,
        ' so each request set to "1" fires once.
        If _ConfigIniItemlesen("btn_Whitebalance", False) = "1" Then
            _ConfigIniItemschreiben("btn_Whitebalance", "0")
            AntCam.function_whitebalance(_BELLATIA_Main_Config._AntCamSerNr)
            _Write_Log("Button White Balance - Function: AntCam.function_whitebalance <" & _BELLATIA_Main_Config._AntCamSerNr & ">")
        End If
    End Sub

    Private Sub ToolStripLabel1_Click(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
