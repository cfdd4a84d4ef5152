''' <summary>
''' A first-run setup dialog that asks for a data directory and a patient-data interface, prepares
''' the database, and writes the program's configuration. Load fills the controls from existing
''' settings or fallbacks. btn_weiter uses _schritt to decide how much of the setup each click does:
''' it creates the directory, copies a template database when none exists, renames two tab rows
''' through SQL, and then calls btn_OK_Click. btn_OK_Click copies settings from a template ini in
''' the startup folder into the configuration, with defaults, and closes the form.
''' </summary>
Public Class frmFirstConfig

    ''' <summary>
    ''' The current setup step, starting at 1; btn_weiter reads it and increments it, and any value
    ''' above 3 makes that button do nothing.
    ''' </summary>
    Dim _schritt As Integer = 1

    Private Sub frmFirstConfig_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Any failing call is skipped and loading continues, so a failed lookup cannot stop the
        ' form from opening.
        On Error Resume Next
        Dim s_Pfad As String = ""
        Call _Sprache_setzen()
        Call BuildPatientDatInterface()
        txt_Datenpfad.Text = _ConfigIniItemlesen("Datenpfad", False)
        ' Blank or whitespace-only values count as missing, giving a fallback chain: the stored
        ' Datenpfad, then InitDataPath, then the fixed path.
        If Len(Trim(txt_Datenpfad.Text)) = 0 Then
            s_Pfad = EDACFG_lesen("InitDataPath")
            If Len(Trim(s_Pfad)) = 0 Then
                s_Pfad = "c:\MedicalEDA"
            End If

            txt_Datenpfad.Text = s_Pfad
        End If
        cmb_PatientData.Text = _ConfigIniItemlesen("PatientDataInterface", False)
        ' When nothing is stored, the combo shows the third list entry as its default.
        If Len(Trim(cmb_PatientData.Text)) = 0 Then cmb_PatientData.Text = "VDDSMedia"

    End Sub

    Sub BuildPatientDatInterface()
        ' Clearing the list first keeps repeated calls from adding duplicate entries.
        cmb_PatientData.Items.Clear()
        cmb_PatientData.Items.Add("SoftDent")
        cmb_PatientData.Items.Add("Parameter")
        cmb_PatientData.Items.Add("VDDSMedia")
    End Sub

    Sub _Sprache_setzen()
        ' Each Sprache_lesen call loads one key into the shared _BELLATIA_Sprache object, so its
        ' Text must be read right after its own lookup and before the next lookup overwrites it.
        Sprache_lesen("ErsteKonfig_frm_ErsteKonfig")
        Me.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("ErsteKonfig_Label2")
        Label2.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("ErsteKonfig_chk_Ixrotro")
        chk_Ixrotro.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("ErsteKonfig_Label4")
        Label4.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("ErsteKonfig_btn_OK")
        btn_OK.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("ErsteKonfig_btn_weiter")
        btn_weiter.Text = _BELLATIA_Sprache.Text
    End Sub
    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click
        On Error Resume Next
        Dim s_IniDatei As String = ""
        Dim s_wert As String = ""

        s_IniDatei = Application.StartupPath
        ' The backslash is appended only when missing, so a StartupPath that already ends in one,
        ' such as a drive root, does not get a doubled separator.
        If Strings.Right(s_IniDatei, 1) <> "\" Then
            s_IniDatei = s_IniDatei & "\"
        End If
        s_IniDatei = s_IniDatei & "daten_initial_v1.ini"
        ' The data path is written as entered; every later key is read from the template ini given
        ' by s_IniDatei.
        _ConfigIniItemschreiben("Datenpfad", txt_Datenpfad.Text)



        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("VideoaufnahmeInterface", s_IniDatei))

        ' Text keys here need more than one character, so a one-character template value also
        ' falls back to "USB". The delay key below accepts one character: "3" is kept, and empty
        ' gives "5".
        If s_wert.Length > 1 Then
            _ConfigIniItemschreiben("VideoaufnahmeInterface", s_wert)
        Else
            _ConfigIniItemschreiben("VideoaufnahmeInterface", "USB")
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("VideoaufnahmeInterface_Verzoegerung", s_IniDatei))

        If s_wert.Length >= 1 Then
            _ConfigIniItemschreiben("VideoaufnahmeInterface_Verzoegerung", s_wert)
        Else
            _ConfigIniItemschreiben("VideoaufnahmeInterface_Verzoegerung", "5")
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Videoquelle", s_IniDatei))

        If s_wert.Length > 1 Then
            _ConfigIniItemschreiben("Videoquelle", s_wert)
        Else
            _ConfigIniItemschreiben("Videoquelle", "L-CAM HD SHOT")
        End If
        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Videoquelle_Video", s_IniDatei))

        If s_wert.Length > 1 Then
            _ConfigIniItemschreiben("Videoquelle_Video", s_wert)
        Else
            _ConfigIniItemschreiben("Videoquelle_Video", "L-CAM HD SHOT")
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("VideoaufnahmeInterfaceVideo", s_IniDatei))

        If s_wert.Length > 1 Then
            _ConfigIniItemschreiben("VideoaufnahmeInterfaceVideo", s_wert)
        Else
            _ConfigIniItemschreiben("VideoaufnahmeInterfaceVideo", "Keine")
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("UVC_Device", s_IniDatei))

        If s_wert.Length > 1 Then
            _ConfigIniItemschreiben("UVC_Device", s_wert)
        Else
            _ConfigIniItemschreiben("UVC_Device", "True")
        End If

        ' Patientendaten
        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("PatientDataInterface", s_IniDatei))

        ' A usable template value wins over the user's combo selection; the combo is used only
        ' when the template has fewer than two characters.
        If s_wert.Length > 1 Then
            _ConfigIniItemschreiben("PatientDataInterface", s_wert)
        Else
            _ConfigIniItemschreiben("PatientDataInterface", cmb_PatientData.Text)
        End If

        ' These display settings are written without consulting the template, so they replace
        ' earlier values each time this handler runs.
        _ConfigIniItemschreiben("ThumbNailAnzeige", "3")
        _ConfigIniItemschreiben("ThumbNailTextAnzeige", "False")
        _ConfigIniItemschreiben("Videogroessemaximieren", "True")
        _ConfigIniItemschreiben("Videogroessemaximieren_Video", "True")
        _ConfigIniItemschreiben("BildinformationAnzeigen", "True")
        _ConfigIniItemschreiben("ThumbNailTextAnzeige", "True")
        _ConfigIniItemschreiben("ExterneBildbearbeitung", "")

        _ConfigIniItemschreiben("Viewergroessemaximieren", "False")
        _ConfigIniItemschreiben("DEMOgroessemaximieren", "false")
        _ConfigIniItemschreiben("SortBrowserDesc", "True")
        _ConfigIniItemschreiben("BildanederungOrig", "True")
        _ConfigIniItemschreiben("ErsterProgrammstartKonfig", "True")


        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("EDAAutoClose", s_IniDatei))

        ' From here on, one character is enough to count as a value; EDAAutoClose falls back to
        ' "0".
        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("EDAAutoClose", s_wert)
        Else
            _ConfigIniItemschreiben("EDAAutoClose", "0")
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("USBStroboLight", s_IniDatei))

        ' This key and all the strobe and compression keys below are copied only when the template
        ' has a value; the empty Else branches leave the configuration as it was.
        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("USBStroboLight", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("VideoPostCompression", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("VideoPostCompression", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_AutostartLiveBild", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_AutostartLiveBild", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_AutostartVideo", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_AutostartVideo", s_wert)
        Else
        End If
        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigAutoMan", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigAutoMan", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigStrom", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigStrom", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigManFrequenz", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigManFrequenz", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigModus", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigModus", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigFreezePos", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigFreezePos", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigSchaerfe", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigSchaerfe", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigMinVerz", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigMinVerz", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigMaxVerz", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigMaxVerz", s_wert)
        Else
        End If

        s_wert = ""
        s_wert = Trim(_ConfigIniFirstConfigItemlesen("Strobo_KonfigVerz", s_IniDatei))

        If s_wert.Length > 0 Then
            _ConfigIniItemschreiben("Strobo_KonfigVerz", s_wert)
        Else
        End If

        ' Runs only after all configuration writes; closing the form ends the setup.
        VDDSREGCHeck(Application.StartupPath)
        Me.Close()
    End Sub


    Private Sub btn_weiter_Click(sender As System.Object, e As System.EventArgs) Handles btn_weiter.Click
        ' Cases 1 and 3 leave the Select and continue into the database and finishing code below.
        ' Case 2 only reveals the interface controls and returns.
        Select Case _schritt
            Case 1
                If Len(txt_Datenpfad.Text) = 0 Then MsgBox("Sie haben kein Datenverzeichnis angegeben!", MsgBoxStyle.Critical, "Fehler") : Exit Sub
                ' The trailing backslash makes FileInfo treat the text as a folder, so for
                ' "D:\Daten\" its Directory is D:\Daten. Without it, "D:\Daten" would give D:\
                ' instead.
                If Strings.Right(txt_Datenpfad.Text, 1) <> "\" And Len(txt_Datenpfad.Text) > 0 Then txt_Datenpfad.Text = txt_Datenpfad.Text & "\"
                Dim MyFileInfo As New System.IO.FileInfo(txt_Datenpfad.Text)
                Dim DB_Pfad As String = ""
                Try
                    ' FileInfo.Exists is false for a folder, so Create runs on every pass;
                    ' DirectoryInfo.Create does nothing when the folder already exists.
                    If Not MyFileInfo.Exists Then
                        MyFileInfo.Directory.Create()
                    End If
                Catch ex As Exception
                    ' On failure, such as denied access, _schritt stays unchanged so the user can
                    ' correct the path and click again.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try

                _schritt = _schritt + 1
                Exit Select
            Case 2
                lbl_schritt_2.ForeColor = System.Drawing.Color.Black
                lbl_schritt_3.Visible = True
                Label4.Visible = True
                cmb_PatientData.Visible = True
                _schritt = _schritt + 1
                Exit Sub
            Case 3
                'Nichts tun
                Exit Select
            Case Else
                Exit Sub
        End Select

        ' Upper-casing makes the match case-insensitive; the first list entry falls into Case Else
        ' and skips database seeding.
        Dim s As String = UCase(cmb_PatientData.Text)
        Select Case s
            Case "VDDSMEDIA", "PARAMETER"

                Dim DB_Pfad As String
                Dim s_Pfad As String

                DB_Pfad = txt_Datenpfad.Text

                If Strings.Right(DB_Pfad, 1) <> "\" Then DB_Pfad = DB_Pfad & "\"
                s_Pfad = ""
                s_Pfad = DB_Pfad
                ' For "D:\Daten", s_Pfad becomes "D:\Daten\" and DB_Pfad becomes
                ' "D:\Daten\daten.mdb".
                DB_Pfad = DB_Pfad & "daten.mdb"
                Dim MyFileInfo As New System.IO.FileInfo(DB_Pfad)
                ' A new database is created from the template only when none exists, and only then
                ' are the configured path, DB_Open and the demo license set here. An existing
                ' database is left unchanged.
                If Not MyFileInfo.Exists Then
                    Try
                        Dim i_ As String = Application.StartupPath & "\daten_initial_v1.dat"
                        MyFileInfo = New System.IO.FileInfo(i_)
                        MyFileInfo.CopyTo(DB_Pfad)
                        _BELLATIA_Main_Config.Datenbankpfad = ""
                        ' Datenbankpfad receives the folder with its trailing backslash, not the
                        ' file name.
                        _BELLATIA_Main_Config.Datenbankpfad = s_Pfad
                        DB_Open()
                        _Lizenz_Demo_aktivieren()
                    Catch ex As Exception
                        ' Leaving here skips the finishing steps, so the form stays open with the
                        ' weiter button visible.
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                End If
            Case Else
        End Select


        lbl_schritt_3.ForeColor = System.Drawing.Color.Black
        ' The OK button takes the weiter button's place on the form.
        btn_weiter.Visible = False
        btn_OK.Left = btn_weiter.Left
        btn_OK.Top = btn_weiter.Top
        btn_OK.Visible = True

        Dim s_sql As String
        Dim s_Text As String
        'Tabreiter Umbennen, falls wir es zum ersten Mal starten
        Sprache_lesen("Konfig_btn_Menu_1")
        s_Text = _BELLATIA_Sprache.Text
        ' Single quotes in the translated caption are doubled so the SQL string literal stays
        ' valid; the rows are chosen by art 1 with sortierung 1 or 10.
        s_sql = "Update s_tabreiter set stext = '" & Replace(s_Text, "'", "''") & "' where art = 1 and sortierung = 1"
        DB_Command(s_sql, "U", Nothing)
        Sprache_lesen("Konfig_btn_Menu_10")
        s_Text = _BELLATIA_Sprache.Text
        s_sql = "Update s_tabreiter set stext = '" & Replace(s_Text, "'", "''") & "' where art = 1 and sortierung = 10"
        DB_Command(s_sql, "U", Nothing)
        ' Calls the OK handler directly, which writes the configuration and closes the form.
        Call btn_OK_Click(sender, e)
    End Sub

    Private Sub cmd_Browse_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Browse.Click
        On Error Resume Next
        FolderBrowserDialog1.ShowDialog()
        ' A cancelled dialog or an empty selection leaves the current path text unchanged.
        If Len(Trim(FolderBrowserDialog1.SelectedPath)) = 0 Then
            Exit Sub
        Else
            txt_Datenpfad.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub
End Class
