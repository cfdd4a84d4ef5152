' Configuration form: on load it fills its drop-down lists with fixed choices, reads stored
' settings through helper routines, renumbers and shows the groups from s_texte, and fills ten
' tab-label boxes and ten sample boxes from s_tabreiter. The two _speichern methods write back
' only controls whose Modified flag is set, so the load routines set that flag on purpose. Group
' deletion removes the s_texte row, detaches the group from t_texte and reloads the grid. The
' video buttons open a capture dialog for the device on the active video tab and save its settings
' to a per-device, per-machine file.
Option Explicit On
Imports System.IO
Imports System.Text

Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The order matters: language is set first, the capture control is added next, and all
    ''' list-building calls run before _ConfigLesen, so the lists already hold their fixed items
    ''' when stored settings are read. Groups and samples are loaded last.
    ''' </summary>
    Private Sub frmConfig_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Load information about the form to the screen.
        _Sprache_setzen()
        Try
            ' The capture control is added to the form at runtime. If this fails, the message is
            ' shown and loading continues, but the later video-configuration buttons then work on
            ' a control that is not on the form.
            Me.Controls.Add(AxltmmCaptureCtrl1)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


        _Build_VideoDeviceMenu()
        _Build_AudioDeviceMenu()
        _Bbuil_Videobildaufnahme()
        _Build_ThumbNail_Anzeige()
        _Build_PatientDatInterface()
        _Build_Export()
        _ConfigLesen()
        _VideoDevInfoCheck()
        _Build_TabReiter_Anzeige()
        _Gruppen_laden()
        _Samples_pruefen()
        _Build_Samples_Anzeige()
        ' This flag is reset on every load, so a cancel from an earlier opening of the form (set
        ' in cmd_Abbruch_Click) does not stay in effect.
        _BELLATIA_Main_Config._Config_Cancel = False            'Wird von der Globalen Variable kontrolliert. Wenn True -> Config Funktionen unterdrücken.
        ' On first start, the cancel button and the window's control box are both hidden, so this
        ' form offers no cancel path in that case.
        If _BELLATIA_Main_Config._ersterstart = True Then
            cmd_Abbruch.Visible = False
            Me.ControlBox = False
        End If
    End Sub

    ''' <summary>
    ''' These are fixed display choices. Their order gives each item's index in the combo box.
    ''' </summary>
    Public Sub _Build_ThumbNail_Anzeige()
        cmb_ThumbnailAnzeige.Items.Clear()
        cmb_ThumbnailAnzeige.Items.Add("Normal")
        cmb_ThumbnailAnzeige.Items.Add("Explorer")
        cmb_ThumbnailAnzeige.Items.Add("Button")
        cmb_ThumbnailAnzeige.Items.Add("Owner Draw")
    End Sub

    ''' <summary>
    ''' cmb_PatientData_SelectedIndexChanged compares the selected text with "Parameter" and
    ''' "VDDSMedia", so renaming these items changes that handler's behaviour.
    ''' </summary>
    Public Sub _Build_PatientDatInterface()
        cmb_PatientData.Items.Clear()
        cmb_PatientData.Items.Add("SoftDent")
        cmb_PatientData.Items.Add("Parameter")
        cmb_PatientData.Items.Add("VDDSMedia")
        cmb_PatientData.Items.Add("EDA")
        cmb_PatientData.Items.Add("GDT")
    End Sub

    ''' <summary>
    ''' This fills the export mode and export selection lists. The two selection lists get the same
    ''' two items.
    ''' </summary>
    Public Sub _Build_Export()
        cmb_exportfunktion.Items.Clear()
        cmb_exportfunktion.Items.Add("Move")
        cmb_exportfunktion.Items.Add("Copy")

        cmb_exportauswahl.Items.Clear()
        cmb_exportauswahl.Items.Add("All")
        cmb_exportauswahl.Items.Add("Selected")

        cmb_PAD_exportauswahl.Items.Clear()
        cmb_PAD_exportauswahl.Items.Add("All")
        cmb_PAD_exportauswahl.Items.Add("Selected")
    End Sub


    ''' <summary>
    ''' The first combo of each kind is filled by hand, then copied item by item into its _2 and _3
    ''' siblings, so all three video tabs offer identical choices. For example, the interface list
    ''' gets 12 items ("Keine", "USB", COM1 to COM10) on each tab.
    ''' </summary>
    Public Sub _Bbuil_Videobildaufnahme()
        cmb_VideoaufnahmeInterface.Items.Clear()
        cmb_VideoaufnahmeInterface.Items.Add("Keine")
        cmb_VideoaufnahmeInterface.Items.Add("USB")
        cmb_VideoaufnahmeInterface.Items.Add("COM1")
        cmb_VideoaufnahmeInterface.Items.Add("COM2")
        cmb_VideoaufnahmeInterface.Items.Add("COM3")
        cmb_VideoaufnahmeInterface.Items.Add("COM4")
        cmb_VideoaufnahmeInterface.Items.Add("COM5")
        cmb_VideoaufnahmeInterface.Items.Add("COM6")
        cmb_VideoaufnahmeInterface.Items.Add("COM7")
        cmb_VideoaufnahmeInterface.Items.Add("COM8")
        cmb_VideoaufnahmeInterface.Items.Add("COM9")
        cmb_VideoaufnahmeInterface.Items.Add("COM10")

        cmb_VideoaufnahmeInterface_2.Items.Clear()
        cmb_VideoaufnahmeInterface_3.Items.Clear()

        Dim Dev As String
        ' All items were added as strings, so the String loop variable accepts each one. Clearing
        ' the targets first prevents duplicates if this method runs twice.
        For Each Dev In cmb_VideoaufnahmeInterface.Items()
            cmb_VideoaufnahmeInterface_2.Items.Add(Dev)
            cmb_VideoaufnahmeInterface_3.Items.Add(Dev)
        Next

        ' Delay values 1 to 10 are stored as text, not numbers.
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Clear()
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("1")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("2")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("3")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("4")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("5")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("6")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("7")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("8")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("9")
        cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("10")

        cmb_VideoaufnahmeInterface_Verzoegerung_2.Items.Clear()
        cmb_VideoaufnahmeInterface_Verzoegerung_3.Items.Clear()

        Dim Item As String
        For Each Item In cmb_VideoaufnahmeInterface_Verzoegerung.Items()
            cmb_VideoaufnahmeInterface_Verzoegerung_2.Items.Add(Item)
            cmb_VideoaufnahmeInterface_Verzoegerung_3.Items.Add(Item)
        Next

        cmb_Bildformat.Items.Clear()
        cmb_Bildformat.Items.Add("JPG")
        cmb_Bildformat.Items.Add("TIF")

        cmb_Bildformat_2.Items.Clear()
        cmb_Bildformat_3.Items.Clear()

        Dim Format As String
        For Each Format In cmb_Bildformat.Items()
            cmb_Bildformat_2.Items.Add(Format)
            cmb_Bildformat_3.Items.Add(Format)
        Next


    End Sub


    ''' <summary>
    ''' Only labels 1 and 10 have fallbacks: first the language text, then the fixed "Bilder" or
    ''' "Video". Labels 2 to 9 are shown exactly as loaded, even when empty.
    ''' </summary>
    Public Sub _Build_TabReiter_Anzeige()
        Dim Text As String
        Text = _TabReiter_laden(1)
        If Len(Trim(Text)) = 0 Then
            Sprache_lesen("Konfig_btn_Menu_1")
            Text = _BELLATIA_Sprache.Text
        End If
        If Len(Trim(Text)) = 0 Then
            Text = "Bilder"
        End If

        btn_Menu_1.Text = Text
        ' Marking label 1 as modified makes _Build_TabReiter_speichern write it on save even if
        ' the user did not touch it, so a fallback text gets stored in s_tabreiter.
        btn_Menu_1.Modified = True

        Text = _TabReiter_laden(2)
        btn_Menu_2.Text = Text
        ' Labels 2 to 9 start unmodified, so they are written back only after the user edits them.
        btn_Menu_2.Modified = False

        Text = _TabReiter_laden(3)
        btn_Menu_3.Text = Text
        btn_Menu_3.Modified = False

        Text = _TabReiter_laden(4)
        btn_Menu_4.Text = Text
        btn_Menu_4.Modified = False

        Text = _TabReiter_laden(5)
        btn_Menu_5.Text = Text
        btn_Menu_5.Modified = False

        Text = _TabReiter_laden(6)
        btn_Menu_6.Text = Text
        btn_Menu_6.Modified = False

        Text = _TabReiter_laden(7)
        btn_Menu_7.Text = Text
        btn_Menu_7.Modified = False

        Text = _TabReiter_laden(8)
        btn_Menu_8.Text = Text
        btn_Menu_8.Modified = False

        Text = _TabReiter_laden(9)
        btn_Menu_9.Text = Text
        btn_Menu_9.Modified = False

        Text = _TabReiter_laden(10)
        If Len(Trim(Text)) = 0 Then
            Sprache_lesen("Konfig_btn_Menu_10")
            Text = _BELLATIA_Sprache.Text
        End If
        If Len(Trim(Text)) = 0 Then
            Text = "Video"
        End If

        btn_Menu_10.Text = Text
        ' Like label 1, label 10 is always written back on save.
        btn_Menu_10.Modified = True

    End Sub

    ''' <summary>
    ''' This reads all groups (Art 1001) in their current sort order and rewrites sortierung as
    ''' 1..n. For example, values 5, 9 and 20 become 1, 2 and 3, so gaps left by deletions close. It
    ''' then reloads the rows with their description and binds them to the grid.
    ''' </summary>
    Private Sub _Gruppen_laden()

        Dim Sql As String = ""
        Dim i As Int32 = 0
        Dim dt As New DataTable

        Sql = "Select stext,nummer,sortierung from s_texte where Art = 1001 order by sortierung"
        DB_Command(Sql, "S", dt)

        For Each Row As DataRow In dt.Rows
            i = i + 1
            ' The group number from the row is concatenated into the SQL as a bare numeric value.
            ' One update runs per group.
            Sql = "Update s_texte set sortierung = " & i & " where Art = 1001 and nummer = " & Row.Item("nummer")
            DB_Command(Sql, "U")
        Next


        dt = Nothing
        ' A new table is used for the second query, so the grid does not receive the rows of the
        ' first, shorter select.
        dt = New DataTable

        Sql = "Select stext,sBeschreibung,nummer,sortierung from s_texte where Art = 1001 order by sortierung"
        ' stext is the first selected column. btn_delete_Group_Click reads the group name from
        ' cell 0, so this column order must stay.
        DB_Command(Sql, "S", dt)

        Try
            ' Daten binden
            DataGridView1.DataSource = dt
        Catch ex As Exception
            ' A binding error is reported, and the method goes on to the selection step.
            MsgBox(ex.Message)
        End Try
        ' bevor Zeilen automatisch selektiert werden
        Try
            ' keine Zeile besitzt Selected = True
            DataGridView1.SelectedRows(0).Selected = False
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each sample box is filled from its slot 1 to 10 and marked unmodified, so
    ''' _Build_Samples_speichern writes only the boxes the user edits.
    ''' </summary>
    Public Sub _Build_Samples_Anzeige()
        Dim Text As String
        Text = _Samples_laden(1)
        txt_Sample_1.Text = Text
        txt_Sample_1.Modified = False

        Text = _Samples_laden(2)
        txt_Sample_2.Text = Text
        txt_Sample_2.Modified = False

        Text = _Samples_laden(3)
        txt_Sample_3.Text = Text
        txt_Sample_3.Modified = False

        Text = _Samples_laden(4)
        txt_Sample_4.Text = Text
        txt_Sample_4.Modified = False

        Text = _Samples_laden(5)
        txt_Sample_5.Text = Text
        txt_Sample_5.Modified = False

        Text = _Samples_laden(6)
        txt_Sample_6.Text = Text
        txt_Sample_6.Modified = False

        Text = _Samples_laden(7)
        txt_Sample_7.Text = Text
        txt_Sample_7.Modified = False

        Text = _Samples_laden(8)
        txt_Sample_8.Text = Text
        txt_Sample_8.Modified = False

        Text = _Samples_laden(9)
        txt_Sample_9.Text = Text
        txt_Sample_9.Modified = False

        Text = _Samples_laden(10)
        txt_Sample_10.Text = Text
        txt_Sample_10.Modified = False

    End Sub

    ''' <summary>
    ''' Each label is saved to s_tabreiter, keyed by art = 1 and sortierung equal to the button
    ''' number. Only controls flagged Modified are written. Apostrophes are doubled so the text fits
    ''' inside the quoted SQL literal; for example, Kid's becomes 'Kid''s'.
    ''' </summary>
    Public Sub _Build_TabReiter_speichern()
        Dim Sql As String = ""

        If btn_Menu_1.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_1.Text, "'", "''") & "' where art = 1 and sortierung = 1"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_2.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_2.Text, "'", "''") & "' where art = 1 and sortierung = 2"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_3.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_3.Text, "'", "''") & "' where art = 1 and sortierung = 3"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_4.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_4.Text, "'", "''") & "' where art = 1 and sortierung = 4"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_5.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_5.Text, "'", "''") & "' where art = 1 and sortierung = 5"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_6.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_6.Text, "'", "''") & "' where art = 1 and sortierung = 6"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_7.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_7.Text, "'", "''") & "' where art = 1 and sortierung = 7"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_8.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_8.Text, "'", "''") & "' where art = 1 and sortierung = 8"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_9.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_9.Text, "'", "''") & "' where art = 1 and sortierung = 9"
            DB_Command(Sql, "U")
        End If
        If btn_Menu_10.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(btn_Menu_10.Text, "'", "''") & "' where art = 1 and sortierung = 10"
            DB_Command(Sql, "U")
        End If

    End Sub

    ''' <summary>
    ''' This follows the same pattern as _Build_TabReiter_speichern, but the sample boxes use art =
    ''' 2 in s_tabreiter.
    ''' </summary>
    Public Sub _Build_Samples_speichern()
        Dim Sql As String = ""

        If txt_Sample_1.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_1.Text, "'", "''") & "' where art = 2 and sortierung = 1"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_2.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_2.Text, "'", "''") & "' where art = 2 and sortierung = 2"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_3.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_3.Text, "'", "''") & "' where art = 2 and sortierung = 3"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_4.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_4.Text, "'", "''") & "' where art = 2 and sortierung = 4"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_5.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_5.Text, "'", "''") & "' where art = 2 and sortierung = 5"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_6.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_6.Text, "'", "''") & "' where art = 2 and sortierung = 6"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_7.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_7.Text, "'", "''") & "' where art = 2 and sortierung = 7"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_8.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_8.Text, "'", "''") & "' where art = 2 and sortierung = 8"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_9.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_9.Text, "'", "''") & "' where art = 2 and sortierung = 9"
            DB_Command(Sql, "U")
        End If
        If txt_Sample_10.Modified = True Then
            Sql = "Update s_tabreiter set stext = '" & Replace(txt_Sample_10.Text, "'", "''") & "' where art = 2 and sortierung = 10"
            DB_Command(Sql, "U")
        End If
    End Sub

    ''' <summary>
    ''' This registers the program in vdds_mmi.ini, using the Windows INI API wrappers. If the file
    ''' is missing, it writes a full default set of sections. Otherwise it looks for the program's
    ''' entry in the BVS list and either refreshes its start path or appends it at the next free
    ''' index.
    ''' </summary>
    Public Sub VDDSMedia_Check()

        Dim I As Integer
        Dim FileName As String = "vdds_mmi.ini"
        Dim File As FileInfo
        Dim szRet As StringBuilder = Nothing

        Const MaxCount As Integer = 100             ' maximale Anzahl an Basesystem bereitgestellten
        Dim StartCount As Integer = 1

        Dim KeyName As String

        Dim SE_Dir As String = ""

        ' This value is replaced on the next line, so only the WINDIR folder is used. For example,
        ' if WINDIR is C:\Windows, the file is C:\Windows\vdds_mmi.ini.
        SE_Dir = System.Environment.SystemDirectory.ToString()                  ' WINNT\SYSTEM32
        SE_Dir = System.Environment.GetEnvironmentVariable("WINDIR") & "\"      ' WINNT\

        FileName = SE_Dir & FileName

        File = New FileInfo(FileName)
        I = 0

        ' When the file does not exist, the PVS list, a BVS list with a single entry, and both
        ' program sections are written. PATDATIMPORT points to MedicalEDA.exe in the current
        ' startup folder.
        If File.Exists = False Then
            'Startwerte Eintragen wenn File nicht vorhanden
            APIFunctions.WritePrivateProfileString("PVS", "Name1", "SoftDent", FileName)                            ' Aktuelles PVS

            APIFunctions.WritePrivateProfileString("BVS", "Name1", "SoftDent_EDA", FileName)                        ' 1 BVS vorhanden

            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "Name", "SoftDent_EDA", FileName)                ' Name des BVS
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT", Application.StartupPath & "\MedicalEDA.exe", FileName)  ' Command Line für Patientenimport
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT_OS", "1", FileName)                ' 0 = Kein Patientenimport Verfügbar
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "SUPPORTSELECT", "0", FileName)                  ' 0 = Kein Patientenimport per Auswahl moeglich
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "SUPPORTNEW", "0", FileName)                     ' 0 = Kein Neuanlage moeglich
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "VERSION", "1.0", FileName)                      ' Version des Schnittstellen


            APIFunctions.WritePrivateProfileString("SoftDent", "Name", "SoftDent", FileName)                        ' Name des BVS Dient als Ordnername für Import
            APIFunctions.WritePrivateProfileString("SoftDent", "MMOINFIMPORT", "c:\temp", FileName)                ' Pfad für Datenimport
            APIFunctions.WritePrivateProfileString("SoftDent", "MMOINFIMPORT_OS", "1", FileName)                    ' 0 = Kein Patientenimport Verfügbar
            APIFunctions.WritePrivateProfileString("SoftDent", "VERSION", "1.0", FileName)                          ' Version des Schnittstellen

        Else
            ' File vorhanden -> Prüfen ob SoftDent_EDA eingetragen. Sonst eintragen und das letzte SoftDent_EDA als Basesystem überschreiben.

            'Anzahl PVS ermitteln
            For I = 1 To MaxCount
                ' The scan covers BVS keys Name1 to Name100. It stops early at the program's own
                ' entry; otherwise StartCount ends as the highest index with a non-blank value.
                ' For example, if only Name1 and Name2 are set, StartCount is 2, szRet ends empty,
                ' and the new entry becomes Name3.
                KeyName = "Name" & I.ToString
                szRet = Nothing
                ' A fresh 254-character buffer is used for each key. The empty default makes a
                ' missing key read back as an empty string.
                szRet = New StringBuilder(254)


                APIFunctions.GetPrivateProfileString("BVS", KeyName, "", szRet, szRet.Capacity, FileName)
                ' UCase makes the name comparison case-insensitive.
                If UCase(szRet.ToString) = "SOFTDENT_EDA" Then
                    Exit For
                End If
                If Len(Trim(szRet.ToString)) > 0 Then
                    StartCount = I
                End If
            Next

            ' StartCount ist die Anzahl der BVS vorhanden + 1
            If StartCount <> MaxCount Then
                ' szRet still holds the last value read. That value is the matching entry only
                ' when the loop exited early. In that case only PATDATIMPORT is rewritten, so it
                ' follows the program's current startup folder.
                If UCase(szRet.ToString) = "SOFTDENT_EDA" Then
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT", Application.StartupPath & "\MedicalEDA.exe", FileName)
                Else
                    ' The program is appended directly after the highest filled index. If the last
                    ' non-blank entry is Name100, StartCount equals MaxCount and the outer check
                    ' skips both branches.
                    StartCount = StartCount + 1

                    APIFunctions.WritePrivateProfileString("BVS", "Name" & StartCount.ToString, "SoftDent_EDA", FileName)                        ' 1 BVS vorhanden

                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "Name", "SoftDent_EDA", FileName)                ' Name des BVS
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT", Application.StartupPath & "\MedicalEDA.exe", FileName)  ' Command Line für Patientenimport
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT_OS", "1", FileName)                ' 0 = Kein Patientenimport Verfügbar
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "SUPPORTSELECT", "0", FileName)                  ' 0 = Kein Patientenimport per Auswahl moeglich
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "SUPPORTNEW", "0", FileName)                     ' 0 = Kein Neuanlage moeglich
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "VERSION", "1.0", FileName)                      ' Version des Schnittstellen
                End If
            End If


        End If


    End Sub

    Private Sub cmd_Abbruch_Click(sender As Object, e As System.EventArgs) Handles cmd_Abbruch.Click
        ' This sets the shared cancel flag (reset to False in frmConfig_Load) and closes the form
        ' without saving.
        _BELLATIA_Main_Config._Config_Cancel = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The example text appears only for "Parameter", and the registration button only for
    ''' "VDDSMedia". Both checks are exact text comparisons against the items from
    ''' _Build_PatientDatInterface.
    ''' </summary>
    Private Sub cmb_PatientData_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmb_PatientData.SelectedIndexChanged
        If cmb_PatientData.Text = "Parameter" Then
            lbl_Patienteninterface.Text = "Beispiel: -P 1234 -NN Nachname -VN Vorname -GEB 31.12.1960 -SEX M"
        Else
            lbl_Patienteninterface.Text = ""
        End If

        If cmb_PatientData.Text = "VDDSMedia" Then
            cmd_VDDSREG.Visible = True
        Else
            cmd_VDDSREG.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' This deletes the first selected group after confirmation. The s_texte row is removed, every
    ''' t_texte entry in category 5 that carries the group's name has Gruppe set to NULL, and the
    ''' grid is reloaded, which also renumbers the remaining groups.
    ''' </summary>
    Private Sub btn_delete_Group_Click(sender As System.Object, e As System.EventArgs) Handles btn_delete_Group.Click

        Dim dr As DataGridViewSelectedRowCollection
        Dim result As MsgBoxResult

        Dim Sql As String
        Dim Nummer As Int64 = 0
        Dim Gruppe As String = ""


        If DataGridView1.SelectedRows.Count = 0 Then
            ' Nothing in Datagrid Selected -> Do Nothing
        Else

            dr = DataGridView1.SelectedRows
            Nummer = CLng(dr(0).Cells("nummer").Value)
            ' Cell 0 is stext because _Gruppen_laden selects it first. The number is read by
            ' column name instead.
            Gruppe = CStr(dr(0).Cells(0).Value)

            Sprache_lesen("Konfig_btn_delete_Group")
            ' The prompt text also becomes the window caption, and this handler does not restore
            ' the caption.
            Me.Text = _BELLATIA_Sprache.Text
            result = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.OkCancel, _BELLATIA_Sprache.Title)

            ' OK continues. Cancel leaves the database untouched.
            If result = vbCancel Then
                Exit Sub
            End If

            Sql = "Delete from s_texte where Art = 1001 and nummer = " & Nummer
            DB_Command(Sql, "D")

            ' Untereinheiten übergehen und Werte löschen
            Sql = "Update t_texte set Gruppe = NULL where Kategorie = " & 5 & " and Gruppe = '" & Replace(Gruppe, "'", "''") & "'"
            ' The group name is matched as text, with apostrophes doubled for the SQL literal, so
            ' only entries whose Gruppe equals the deleted name exactly are detached.
            DB_Command(Sql, "U")

            ' The reload closes the gap left in sortierung and rebinds the grid.
            _Gruppen_laden()


        End If
    End Sub

    ''' <summary>
    ''' The device name comes from the combo on the currently active video tab. If no tab matches,
    ''' or the combo is blank, the handler returns. It also returns when _videodev_setzen("Check",
    ''' ...) is false. Otherwise it shows a capture dialog and saves all settings.
    ''' </summary>
    Private Sub btn_vidconfig_Click(sender As System.Object, e As System.EventArgs) Handles btn_vidconfig.Click
        Dim Result As Boolean = False
        Dim fname As String = ""
        Dim Devicename As String = ""

        Try

            Select Case TabControl2.SelectedTab.Name
                Case TabVid1.Name
                    If cmb_Videodevice.Text.Trim.Length > 0 Then
                        Devicename = cmb_Videodevice.Text
                    Else
                        ' Nothing to do
                    End If
                Case TabVid2.Name
                    If cmb_Videodevice_2.Text.Trim.Length > 0 Then
                        Devicename = cmb_Videodevice_2.Text
                    Else
                        ' Nothing to do
                    End If
                Case TabVid3.Name
                    If cmb_Videodevice_3.Text.Trim.Length > 0 Then
                        Devicename = cmb_Videodevice_3.Text
                    Else
                        ' Nothing to do
                    End If
            End Select

            If Devicename = "" Then
                Exit Sub
            End If

            Result = _videodev_setzen("Check", Devicename)
            If Result = False Then
                Exit Sub
            End If

            ' No separator is inserted after Datenbankpfad, so it must already end with one. For
            ' example, device "Cam" on machine "PC1" gives Datenbankpfad & "Cam.PC1.set".
            fname = _BELLATIA_Main_Config.Datenbankpfad & Devicename & "." & System.Environment.MachineName & ".set"

            ' The dialog is shown modally with this form as owner. The settings are saved
            ' afterwards, and _VideoDevInfoCheck then refreshes the device information.
            AxltmmCaptureCtrl1.ShowDialog(CType(6, Leadtools.Multimedia.CaptureDlg), Me)
            AxltmmCaptureCtrl1.SaveSettingsToFile(fname, CType(16777215, Leadtools.Multimedia.CaptureSettings))
            _VideoDevInfoCheck()

        Catch ex As Exception
            ' Any failure (dialog, save or device check) is shown as a message, and nothing after
            ' that step runs.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' This is the same flow as btn_vidconfig_Click, but it opens a different capture dialog. Both
    ''' buttons save to the same per-device, per-machine file, so the last dialog used sets its
    ''' contents.
    ''' </summary>
    Private Sub btn_vidconfig1_Click(sender As System.Object, e As System.EventArgs) Handles btn_vidconfig1.Click
        Dim Result As Boolean = False
        Dim fname As String = ""
        Dim Devicename As String = ""

        Try
            Select Case TabControl2.SelectedTab.Name
                Case TabVid1.Name
                    If cmb_Videodevice.Text.Trim.Length > 0 Then
                        Devicename = cmb_Videodevice.Text
                    Else
                        ' Nothing to do
                    End If
                Case TabVid2.Name
                    If cmb_Videodevice_2.Text.Trim.Length > 0 Then
                        Devicename = cmb_Videodevice_2.Text
                    Else
                        ' Nothing to do
                    End If
                Case TabVid3.Name
                    If cmb_Videodevice_3.Text.Trim.Length > 0 Then
                        Devicename = cmb_Videodevice_3.Text
                    Else
                        ' Nothing to do
                    End If

            End Select

            If Devicename = "" Then
                Exit Sub
            End If

            Result = _videodev_setzen("Check", Devicename)
            If Result = False Then
                Exit Sub
            End If

            fname = _BELLATIA_Main_Config.Datenbankpfad & Devicename & "." & System.Environment.MachineName & ".set"

            ' As in btn_vidconfig_Click, the settings are saved after the dialog closes, then the
            ' device information is refreshed.
            AxltmmCaptureCtrl1.ShowDialog(CType(4, Leadtools.Multimedia.CaptureDlg), Me)
            AxltmmCaptureCtrl1.SaveSettingsToFile(fname, CType(16777215, Leadtools.Multimedia.CaptureSettings))
            _VideoDevInfoCheck()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
