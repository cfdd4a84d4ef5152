Imports log4net
''' <summary>
''' User control for one patient's master data. It shows a record loaded from the patient table and
''' switches its entry fields between locked, edit and new modes. It writes changes back with an
''' UPDATE or an INSERT, and it takes patients from external sources: an ini-style file, a GDT file
''' or a command string. The current patient is shared through _BELLATIA_Main_Config, and the host
''' is told about closing and patient changes through the btnClose and PatChange events.
''' </summary>
Public Class UcoPatient
    ''' <summary>
    ''' Image list chosen by _SetLayout. Every button image is then looked up in it by file-name
    ''' key, so each key must exist in both V_ImageList1 and M_ImageList1.
    ''' </summary>
    Private _CurrentImageListe As ImageList
    ''' <summary>
    ''' Shadows hides any inherited member of the same name. Raised by btn_Close_Click with its own
    ''' sender and arguments, so closing is left to the host.
    ''' </summary>
    Public Shadows Event btnClose(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised at the end of _Patient_change_proz, after the fields, the shared config values and
    ''' the picture all reflect the newly loaded patient, so handlers can read
    ''' _BELLATIA_Main_Config.
    ''' </summary>
    Public Shadows Event PatChange(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' GetCurrentMethod().DeclaringType is the class itself, so the logger carries the class's full
    ''' name; the catch in _Patient_Daten_laden writes to it.
    ''' </summary>
    Public _CommonLogger As ILog = LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType.ToString())

    ''' <summary>
    ''' The Load handler is empty, so none of this runs until _Init is called. Layout comes first so
    ''' the buttons have their images before texts are set, and the fields end up locked until the
    ''' user picks New or Edit.
    ''' </summary>
    Public Sub _Init()
        _SetLayout()
        Sprache_setzen()
        _Patient_Felder_sperren("sperren")
    End Sub

    Private Sub _SetLayout()
        ' Delete stays hidden here. Cancel is shown by New and Edit and hidden again after saving
        ' or cancelling.
        btn_Delete.Visible = False
        btn_Cancel_Load.Visible = False

        ' The default look uses V_ImageList1 on white; the custom look uses M_ImageList1 and the
        ' colors below. The Exit Sub after the images keeps the default look from recoloring
        ' anything.
        If _Layout._ChangeLayout = False Then
            _CurrentImageListe = V_ImageList1
            Me.BackColor = Color.White
        Else
            _CurrentImageListe = M_ImageList1
        End If
        btn_ViewEdit.Image = _CurrentImageListe.Images.Item("magnifying_glass_32.png")
        btn_Neu.Image = _CurrentImageListe.Images.Item("patient_32.png")
        btn_edit.Image = _CurrentImageListe.Images.Item("edit_32.png")
        btn_save.Image = _CurrentImageListe.Images.Item("floppy_disk_32.png")
        btn_Delete.Image = _CurrentImageListe.Images.Item("delete2_32.png")
        btn_Cancel_Load.Image = _CurrentImageListe.Images.Item("hand_stop_32.png")
        btn_Close.Image = _CurrentImageListe.Images.Item("exit_32.png")

        'Layout änderung
        If _Layout._ChangeLayout = False Then Exit Sub
        Me.BackColor = _Layout._FormBackColor

        ' Only direct child controls are visited, so controls inside a panel or group keep their
        ' colors while the container gets the fallback colors. GetType() Is compares exact types,
        ' so a class derived from TextBox, for example, falls to the Else branch.
        For Each ct As Control In Controls
            ct.Font = _Layout._Font
            If ct.GetType() Is GetType(Label) Then
                ct.BackColor = _Layout._LabelBackcolor
                ct.ForeColor = _Layout._LabelForecolor
            ElseIf ct.GetType() Is GetType(TextBox) Then
                ct.BackColor = _Layout._TextboxBackcolor
                ct.ForeColor = _Layout._TextboxForecolor
            ElseIf ct.GetType() Is GetType(CheckBox) Then
                ct.BackColor = _Layout._CheckboxBackcolor
                ct.ForeColor = _Layout._CheckboxForecolor
            ElseIf ct.GetType() Is GetType(ComboBox) Then
                ct.BackColor = _Layout._ComboboxBackcolor
                ct.ForeColor = _Layout._ComboboxForecolor
            ElseIf ct.GetType() Is GetType(Button) Then
                ct.BackColor = _Layout._ButtonBackcolor
                ct.ForeColor = _Layout._ButtonForecolor
            ElseIf ct.GetType() Is GetType(DataGridView) Then
                ct.BackColor = _Layout._DataGridViewBackcolor
                ct.ForeColor = _Layout._DataGridViewForecolor
            Else
                ct.BackColor = _Layout._Backcolor
                ct.ForeColor = _Layout._Forecolor
            End If
        Next
        ' Tool strip items are not in Controls, so they are colored separately, all with the
        ' general colors.
        For Each CT_tsi As ToolStripItem In tlsLeftMenu.Items
            CT_tsi.BackColor = _Layout._Backcolor
            CT_tsi.ForeColor = _Layout._Forecolor
            CT_tsi.Font = _Layout._Font

        Next

    End Sub
    ''' <summary>
    ''' Each Sprache_lesen call loads one key, and the lines after it read _BELLATIA_Sprache.Text
    ''' and .Tooltip. Each read must therefore follow its own call; moving a line past another call
    ''' gives a control the wrong text.
    ''' </summary>
    Private Sub Sprache_setzen()
        Sprache_lesen("EDAVMain_btn_Neu")
        btn_Neu.Text = _BELLATIA_Sprache.Text
        btn_Neu.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAVMain_btn_ViewEdit_2")
        btn_ViewEdit.Text = _BELLATIA_Sprache.Text
        btn_ViewEdit.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAVMain_btn_edit")
        btn_edit.Text = _BELLATIA_Sprache.Text
        btn_edit.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAVMain_btn_save")
        btn_save.Text = _BELLATIA_Sprache.Text
        btn_save.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAVMain_btn_Delete")
        btn_Delete.Text = _BELLATIA_Sprache.Text
        btn_Delete.ToolTipText = _BELLATIA_Sprache.Tooltip
        Sprache_lesen("EDAVMain_btn_Cancel_Load")
        btn_Cancel_Load.Text = _BELLATIA_Sprache.Text
        btn_Cancel_Load.ToolTipText = _BELLATIA_Sprache.Tooltip

        Sprache_lesen("EDAVMain_chk_samples")
        Sprache_lesen("EDAVMain_BeendenToolStripMenuItem")

        ' The close button takes the texts loaded by the call just before,
        ' EDAVMain_BeendenToolStripMenuItem.
        btn_Close.Text = _BELLATIA_Sprache.Text
        btn_Close.ToolTipText = _BELLATIA_Sprache.Tooltip


        Sprache_lesen("EDAVMain_btn_nnummer")
        btn_nnummer.Text = _BELLATIA_Sprache.Text
        ' btn_nnummer is an ordinary button, so its tooltip goes through ToolTip1 instead of a
        ' ToolTipText property.
        ToolTip1.SetToolTip(btn_nnummer, _BELLATIA_Sprache.Tooltip)

        Sprache_lesen("EDAVMain_lbl_Patient")
        lbl_Patient.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label5")
        Label5.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_Label1")
        Label1.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("EDAVMain_Label3")
        Label3.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label2")
        Label2.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label4")
        Label4.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label15")
        Label15.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label6")
        Label6.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label7")
        Label7.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label8")
        Label8.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label9")
        Label9.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label10")
        Label10.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label11")
        Label11.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label12")
        Label12.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label13")
        Label13.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("EDAVMain_Label14")
        Label14.Text = _BELLATIA_Sprache.Text

        ' The list holds the two codes that the radio handlers write and that _Patient_sex_check
        ' understands.
        txt_geschlecht.Items.Clear()
        txt_geschlecht.Items.Add("M")
        txt_geschlecht.Items.Add("W")

    End Sub
    Private Sub UcoPatient_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles btn_Close.Click
        RaiseEvent btnClose(sender, e)
    End Sub

    ''' <summary>
    ''' Proposes the next number as the highest patnummer plus one; for example, a maximum of 1041
    ''' gives 1042. With no rows the maximum is empty, the length test fails and the field stays
    ''' unchanged. The number is only a proposal; _Patient_save checks again that it is free.
    ''' </summary>
    Private Sub btn_nnummer_Click_1(sender As System.Object, e As System.EventArgs) Handles btn_nnummer.Click
        Dim Statement As String = ""
        Dim tmpdatatable As New DataTable
        Statement = Statement & "Select max(patnummer) as maxpnum from patient "
        DB_Command(Statement, "S", tmpdatatable)
        If Len(GetFieldValue("maxpnum", tmpdatatable)) > 0 Then
            txt_Patient.Text = GetFieldValue("maxpnum", tmpdatatable) + 1
        End If

    End Sub

    ''' <summary>
    ''' The radio buttons are how the user sets sex. Each writes its code into txt_geschlecht, whose
    ''' text is what _Patient_save stores. A handler acts only for the button that became checked,
    ''' so the other button being unchecked does nothing.
    ''' </summary>
    Private Sub R_Geschl_M_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles R_Geschl_M.CheckedChanged
        If R_Geschl_M.Checked = True Then txt_geschlecht.Text = "M"
    End Sub

    Private Sub R_Geschl_W_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles R_Geschl_W.CheckedChanged
        If R_Geschl_W.Checked = True Then txt_geschlecht.Text = "W"
    End Sub

    ''' <summary>
    ''' When the license check with "BASIS" returns False, nothing changes. Otherwise the fields are
    ''' cleared and opened, and the "neu" tag makes _Patient_save insert instead of update.
    ''' </summary>
    Private Sub btn_Neu_Click(sender As System.Object, e As System.EventArgs) Handles btn_Neu.Click
        If _lizenz_demo_check("BASIS", True) = False Then Return
        _Patient_Felder_sperren("neu")
        txt_Patient.Tag = "neu"
        btn_Cancel_Load.Visible = True
        txt_Patient.Focus()
    End Sub

    ''' <summary>
    ''' "sperren" locks all inputs. "entsperren" opens all but the patient number. "neu" does the
    ''' same, also opens the number, clears every field and defaults sex to M. Any other text
    ''' changes nothing. Sex is a combo box with no Modified flag, so it is written on every save.
    ''' </summary>
    Private Sub _Patient_Felder_sperren(art As String)

        Select Case art
            Case Is = "sperren"
                txt_Patient.ReadOnly = True
                txt_geschlecht.Enabled = False
                txt_Nachname.ReadOnly = True
                txt_Titel.ReadOnly = True
                txt_vorname.ReadOnly = True
                txt_gebdatum.ReadOnly = True
                txt_svnr.ReadOnly = True
                txt_strasse.ReadOnly = True
                txt_plz.ReadOnly = True
                txt_ort.ReadOnly = True
                txt_staat.ReadOnly = True
                txt_tel.ReadOnly = True
                txt_tel2.ReadOnly = True
                txt_fax.ReadOnly = True
                txt_mobil.ReadOnly = True
                txt_email.ReadOnly = True
                ' The next-number button is shown only in "neu" mode.
                btn_nnummer.Visible = False
                R_Geschl_M.Enabled = False
                R_Geschl_W.Enabled = False


            Case Is = "entsperren", Is = "neu"
                ' The number stays read-only when editing. The UPDATE targets PatientData_PNUM and
                ' its SET list has no patnummer, so a changed number box would not be stored.
                txt_Patient.ReadOnly = True
                txt_geschlecht.Enabled = True
                txt_Nachname.ReadOnly = False
                txt_Titel.ReadOnly = False
                txt_vorname.ReadOnly = False
                txt_gebdatum.ReadOnly = False
                txt_svnr.ReadOnly = False
                txt_strasse.ReadOnly = False
                txt_plz.ReadOnly = False
                txt_ort.ReadOnly = False
                txt_staat.ReadOnly = False
                txt_tel.ReadOnly = False
                txt_tel2.ReadOnly = False
                txt_fax.ReadOnly = False
                txt_mobil.ReadOnly = False
                txt_email.ReadOnly = False
                R_Geschl_M.Enabled = True
                R_Geschl_W.Enabled = True
                If art = "neu" Then
                    txt_Patient.ReadOnly = False
                    ' Setting the text directly covers the case where M is already checked and the
                    ' R_Geschl_M.Checked below fires no CheckedChanged.
                    txt_geschlecht.Text = "M"
                    txt_Patient.Text = ""
                    txt_Nachname.Text = ""
                    txt_Titel.Text = ""
                    txt_vorname.Text = ""
                    txt_gebdatum.Text = ""
                    txt_svnr.Text = ""
                    txt_strasse.Text = ""
                    txt_plz.Text = ""
                    txt_ort.Text = ""
                    txt_staat.Text = ""
                    txt_tel.Text = ""
                    txt_tel2.Text = ""
                    txt_fax.Text = ""
                    txt_mobil.Text = ""
                    txt_email.Text = ""
                    btn_nnummer.Visible = True
                    R_Geschl_M.Checked = True

                End If
                ' Clearing Modified sets the baseline: _Patient_save puts a text field into its
                ' UPDATE only if the user changes it after this point. "sperren" leaves the flags
                ' as they are.
                txt_Patient.Modified = False
                txt_Nachname.Modified = False
                txt_Titel.Modified = False
                txt_vorname.Modified = False
                txt_gebdatum.Modified = False
                txt_svnr.Modified = False
                txt_strasse.Modified = False
                txt_plz.Modified = False
                txt_ort.Modified = False
                txt_staat.Modified = False
                txt_tel.Modified = False
                txt_tel2.Modified = False
                txt_fax.Modified = False
                txt_mobil.Modified = False
                txt_email.Modified = False

        End Select

    End Sub

    Private Sub btn_ViewEdit_Click(sender As System.Object, e As System.EventArgs) Handles btn_ViewEdit.Click

        ' The flag is cleared before the dialog so a True left from earlier cannot trigger a
        ' reload. The chosen patient is loaded only if the search form sets the flag again.
        _BELLATIA_Main_Config._Patient_Change = False

        Dim Pat_Such_Frm As New frmPatientSuche

        Pat_Such_Frm.ShowDialog()
        If _BELLATIA_Main_Config._Patient_Change = True Then Call _Patient_change_proz(sender, e)

    End Sub

    ''' <summary>
    ''' Order matters here. The load fills PatientData_Picture and the other shared values, then the
    ''' flag is reset and _PfadeSetzen runs. Only after that is the picture path built from
    ''' _BELLATIA_Main_Config and PatChange raised, so listeners see a complete patient.
    ''' </summary>
    Private Sub _Patient_change_proz(sender As Object, e As System.EventArgs)

        Call _Patient_Daten_laden()
        _BELLATIA_Main_Config._Patient_Change = False
        Call _PfadeSetzen(1, 0)
        Call _Patient_Daten_Bild_laden()
        RaiseEvent PatChange(sender, e)
    End Sub
    ''' <summary>
    ''' Shows the patient picture from Datenpfad plus PatientData_Picture. When no picture name is
    ''' stored, the path is the folder alone; FileInfo.Exists is False for a folder, so the box is
    ''' cleared. Any error is skipped by On Error Resume Next, which leaves the box as the failing
    ''' step left it.
    ''' </summary>
    Sub _Patient_Daten_Bild_laden()
        On Error Resume Next
        Dim Picturefile As String

        Picturefile = _BELLATIA_Main_Config.Datenpfad & _BELLATIA_Main_Config.PatientData_Picture
        Dim _Patient_picture_file As New System.IO.FileInfo(Picturefile)
        If _Patient_picture_file.Exists = False Then
            pic_Patient.Image = Nothing
        Else
            Dim file_picture As New System.IO.FileStream(Picturefile, IO.FileMode.Open, IO.FileAccess.Read)
            ' Zoom scales the picture to fit the box while keeping its aspect ratio.
            pic_Patient.SizeMode = PictureBoxSizeMode.Zoom
            pic_Patient.Image = Drawing.Image.FromStream(file_picture)
            file_picture.Close()
        End If

    End Sub
    ''' <summary>
    ''' Loads the row for PatientData_PNUM into the text boxes and mirrors name, birth date, sex,
    ''' address, picture name and the internal row number into _BELLATIA_Main_Config for other parts of
    ''' the program.
    ''' </summary>
    Private Sub _Patient_Daten_laden()
        Dim Statement As String = ""
        Dim sqlWhere As String = ""

        Dim order As String = ""
        Dim TmpDatatable As New DataTable

        ' The number goes into the SQL text unquoted, so PatientData_PNUM has to hold a number.
        Statement = "Select nummer, Patnummer, Nachname, Vorname, patgeburtsdatum, titel, patgeschlecht, patversicherungsnr, strasse, postleitzahl, ort, staat, pattelefon, pattelefon1, patemail, patmobiltel, patfax, verw_patpict from patient where "
        Statement = Statement & "  patnummer = " & _BELLATIA_Main_Config.PatientData_PNUM

        Statement = Statement & sqlWhere

        ' The connection is opened before the query.
        Call DB_Open()
        DB_Command(Statement, "S", TmpDatatable)
        ' An exception in any assignment skips the rest of them and is logged at debug level only.
        ' The sex check after the block still runs.
        Try


            txt_Patient.Text = GetFieldValue("patnummer", TmpDatatable)
            txt_geschlecht.Text = GetFieldValue("patgeschlecht", TmpDatatable)
            txt_Nachname.Text = GetFieldValue("Nachname", TmpDatatable)
            txt_vorname.Text = GetFieldValue("Vorname", TmpDatatable)
            txt_Titel.Text = GetFieldValue("titel", TmpDatatable)
            txt_gebdatum.Text = Format(GetFieldValue("patgeburtsdatum", TmpDatatable), "Short Date")
            txt_svnr.Text = GetFieldValue("patversicherungsnr", TmpDatatable)
            txt_strasse.Text = GetFieldValue("strasse", TmpDatatable)
            txt_plz.Text = GetFieldValue("postleitzahl", TmpDatatable)
            txt_ort.Text = GetFieldValue("ort", TmpDatatable)
            txt_staat.Text = GetFieldValue("staat", TmpDatatable)
            txt_tel.Text = GetFieldValue("pattelefon", TmpDatatable)
            txt_tel2.Text = GetFieldValue("pattelefon1", TmpDatatable)
            txt_mobil.Text = GetFieldValue("patmobiltel", TmpDatatable)
            txt_fax.Text = GetFieldValue("patfax", TmpDatatable)
            txt_email.Text = GetFieldValue("patemail", TmpDatatable)


            _BELLATIA_Main_Config.PatientData_NNAM = GetFieldValue("Nachname", TmpDatatable)
            _BELLATIA_Main_Config.PatientData_VNAM = GetFieldValue("Vorname", TmpDatatable)
            _BELLATIA_Main_Config.PatientData_GEB = Format(GetFieldValue("patgeburtsdatum", TmpDatatable), "Short Date")
            _BELLATIA_Main_Config.PatientData_SEX = GetFieldValue("patgeschlecht", TmpDatatable)

            ' Resetting first means that if converting the read value fails, the shared number is
            ' 0 rather than the previous patient's.
            _BELLATIA_Main_Config.PatientData_PAT_NUMMER = 0
            _BELLATIA_Main_Config.PatientData_PAT_NUMMER = GetFieldValue("nummer", TmpDatatable)

            _BELLATIA_Main_Config.PatientData_Picture = ""
            _BELLATIA_Main_Config.PatientData_Picture = GetFieldValue("verw_patpict", TmpDatatable)


            _BELLATIA_Main_Config.PatientData_CITY = GetFieldValue("ort", TmpDatatable)
            _BELLATIA_Main_Config.PatientData_STREET = GetFieldValue("strasse", TmpDatatable)
            _BELLATIA_Main_Config.PatientData_TITLE = GetFieldValue("titel", TmpDatatable)
            _BELLATIA_Main_Config.PatientData_ZIP = GetFieldValue("postleitzahl", TmpDatatable)


        Catch ex As Exception
            _CommonLogger.Debug(ex.Message, ex)
        End Try
        ' Maps the loaded code onto the radio buttons, whose handlers then normalize the text. For
        ' example, a stored "f" is upper-cased to "F", checks W, and txt_geschlecht becomes "W".
        ' If W was already checked, no event fires and the text stays "f".
        _Patient_sex_check()
    End Sub

    ''' <summary>
    ''' Accepts M, W or F in any case. Any other value, including empty, leaves both radio buttons
    ''' as they were.
    ''' </summary>
    Sub _Patient_sex_check()
        On Error Resume Next

        Select Case UCase(txt_geschlecht.Text)
            Case Is = "M"
                R_Geschl_M.Checked = True
            Case Is = "W", "F"
                R_Geschl_W.Checked = True
        End Select

    End Sub
    ''' <summary>
    ''' Maps GDT sex codes: "1" to M, "2" to W, and anything else, including empty, to M.
    ''' </summary>
    Sub _Patient_sex_check_GDT()
        On Error Resume Next

        Select Case UCase(txt_geschlecht.Text)
            Case Is = "1"
                R_Geschl_M.Checked = True
            Case Is = "2"
                R_Geschl_W.Checked = True
            Case Else
                R_Geschl_M.Checked = True


        End Select
        ' A button that is already checked fires no CheckedChanged, so the code is written here
        ' too, and the GDT code itself is never saved.
        R_Geschl_M_CheckedChanged(Nothing, Nothing)
        ' Each handler writes only when its own button is checked, so after both calls
        ' txt_geschlecht holds exactly "M" or "W".
        R_Geschl_W_CheckedChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Edit leaves the tag as it is, so saving takes the UPDATE path for PatientData_PNUM. The
    ''' caret goes to the end of the last name.
    ''' </summary>
    Private Sub btn_edit_Click(sender As System.Object, e As System.EventArgs) Handles btn_edit.Click
        On Error Resume Next
        _Patient_Felder_sperren("entsperren")
        btn_Cancel_Load.Visible = True
        txt_Nachname.Focus()
        txt_Nachname.SelectionStart = txt_Nachname.TextLength
    End Sub

    Private Sub btn_save_Click(sender As System.Object, e As System.EventArgs) Handles btn_save.Click
        _Patient_save()
        ' A new patient whose save was refused keeps the tag "neu", and the entries stay open.
        If txt_Patient.Tag = "neu" Then Exit Sub
        ' After a stored save the patient is reloaded from the database, so the form shows what
        ' was written, the shared values are refreshed and PatChange fires. For a new patient,
        ' _Patient_save has already set PatientData_PNUM to the new number.
        _Patient_change_proz(sender, e)
        _Patient_Felder_sperren("sperren")
        btn_Cancel_Load.Visible = False
        tlsLeftMenu.Focus()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside an SQL string literal; for example,
    ''' Rue d'Or becomes Rue d''Or.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Builds two statements side by side. Statement is a SET list of changed fields for an UPDATE
    ''' of the loaded patient; Statement1 is a full INSERT ... SELECT for a new one. The tag "neu"
    ''' decides which one runs. Returning early leaves the tag "neu", which btn_save_Click reads as
    ''' a refused save.
    ''' </summary>
    Private Sub _Patient_save()
        Dim Statement As String = ""
        Dim Statement1 As String = ""
        Dim _tmp_Datatable As New DataTable
        txt_Patient.Text = Trim(txt_Patient.Text)

        If txt_Patient.Tag = "neu" Then
            ' A number that is not numeric, such as "12a", ends the save silently, and the form
            ' stays in new mode.
            If Not IsNumeric(txt_Patient.Text) Then Exit Sub

            'pruefen

            Statement = Statement & "Select patnummer from patient where patnummer = " & txt_Patient.Text

            DB_Command(Statement, "S", _tmp_Datatable)
            ' Cleared so the SET list below starts empty rather than after the SELECT text.
            Statement = ""
            ' A number that already exists shows a message and stops, so no second row gets the
            ' same patnummer.
            If Len(GetFieldValue("patnummer", _tmp_Datatable)) > 0 Then
                Sprache_lesen("EDAVMain_PatNumCheck ")
                MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Information, _BELLATIA_Sprache.Title)
                Exit Sub
            Else
                Statement1 = ""
                _BELLATIA_Main_Config.PatientData_PNUM = 0

                ' The shared number is set before the insert so the reload after saving finds the
                ' new row.
                If Len(Trim(txt_Patient.Text)) > 0 Then _BELLATIA_Main_Config.PatientData_PNUM = txt_Patient.Text

                ' Each Statement1 append below supplies one column of this list, in the same
                ' order, starting after the number. The last one, patemail, has no trailing comma.
                ' A new column must go at the same place in both the column list and the appends.
                Statement1 = "Insert into patient(istaktuell,patnummer,patgeschlecht,Nachname,Titel,Vorname,patgeburtsdatum,patversicherungsnr,strasse,Postleitzahl,Ort,Staat,pattelefon,pattelefon1,patfax,patmobiltel,patemail) select 1," & txt_Patient.Text

            End If

        End If

        If Statement.Length > 0 Then Statement = Statement & ","
        ' Sex is always in the SET list, so the UPDATE never has an empty SET, even when no text
        ' field was changed. At this point Statement is empty, so the comma test above adds
        ' nothing.
        Statement = Statement & "patgeschlecht = '" & SqlText(txt_geschlecht.Text) & "'"
        ' Statement1 gains the separator after the number and one after the value; for example,
        ' "...select 1,1042" becomes "...select 1,1042,'M',".
        Statement1 = Statement1 & ",'" & SqlText(txt_geschlecht.Text) & "',"
        If txt_Nachname.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "Nachname = '" & SqlText(txt_Nachname.Text) & "'"

        End If
        ' The insert takes every field's text whether changed or not; only the UPDATE looks at
        ' Modified.
        Statement1 = Statement1 & "'" & SqlText(txt_Nachname.Text) & "',"
        If txt_Titel.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "Titel = '" & SqlText(txt_Titel.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_Titel.Text) & "',"
        If txt_vorname.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "Vorname = '" & SqlText(txt_vorname.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_vorname.Text) & "',"


        ' The UPDATE writes the birth date only if it was changed and parses as a date, so
        ' clearing or mistyping it keeps the stored value. The text goes into quotes as typed.
        If txt_gebdatum.Modified = True And IsDate(txt_gebdatum.Text) Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "patgeburtsdatum = '" & SqlText(txt_gebdatum.Text) & "'"
        End If

        ' For the insert, an empty or non-date birth date becomes NULL; for example, ".." or "abc"
        ' both give NULL.
        If Len(txt_gebdatum.Text) > 0 Then
            If IsDate(txt_gebdatum.Text) = True Then
                Statement1 = Statement1 & "'" & SqlText(txt_gebdatum.Text) & "',"
            Else
                Statement1 = Statement1 & "NULL,"
            End If
        Else
            Statement1 = Statement1 & "NULL,"
        End If
        If txt_svnr.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "patversicherungsnr = '" & SqlText(txt_svnr.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_svnr.Text) & "',"
        If txt_strasse.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "strasse = '" & SqlText(txt_strasse.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_strasse.Text) & "',"
        If txt_plz.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "Postleitzahl = '" & SqlText(txt_plz.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_plz.Text) & "',"
        If txt_ort.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "Ort = '" & SqlText(txt_ort.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_ort.Text) & "',"
        If txt_staat.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "Staat = '" & SqlText(txt_staat.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_staat.Text) & "',"
        If txt_tel.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "pattelefon = '" & SqlText(txt_tel.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_tel.Text) & "',"
        If txt_tel2.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "pattelefon1 = '" & SqlText(txt_tel2.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_tel2.Text) & "',"
        If txt_fax.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "patfax = '" & SqlText(txt_fax.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_fax.Text) & "',"
        If txt_mobil.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "patmobiltel = '" & SqlText(txt_mobil.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_mobil.Text) & "',"
        If txt_email.Modified = True Then
            If Statement.Length > 0 Then Statement = Statement & ","
            Statement = Statement & "patemail = '" & SqlText(txt_email.Text) & "'"
        End If
        Statement1 = Statement1 & "'" & SqlText(txt_email.Text) & "'"
        If txt_Patient.Tag = "neu" Then
            DB_Command(Statement1, "I")
            ' Clearing the tag tells btn_save_Click that the insert ran.
            txt_Patient.Tag = ""
        Else
            ' The UPDATE targets the loaded patient in PatientData_PNUM, not the text in the
            ' number box.
            Statement = "Update patient set " & Statement & "  where patnummer = " & _BELLATIA_Main_Config.PatientData_PNUM
            DB_Command(Statement, "U")
        End If
    End Sub

    Private Sub tlsLeftMenu_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlsLeftMenu.ItemClicked
    End Sub

    ''' <summary>
    ''' Cancel throws away unsaved input by reloading the patient in PatientData_PNUM. After a
    ''' cancelled new entry, this is the patient shown before, because that number changes only once
    ''' a new number has passed its checks.
    ''' </summary>
    Private Sub btn_Cancel_Load_Click(sender As System.Object, e As System.EventArgs) Handles btn_Cancel_Load.Click


        _Patient_change_proz(sender, e)
        _Patient_Felder_sperren("sperren")
        ' Clearing the tag ends new mode, so the next save updates.
        txt_Patient.Tag = ""
        btn_Cancel_Load.Visible = False
        tlsLeftMenu.Focus()
    End Sub

    ''' <summary>
    ''' Takes a patient from the interface named in PatientDataInterface, compared in upper case.
    ''' COmmand is a file path for VDDSMEDIA and GDT, and an argument string for SOFTDENT and
    ''' PARAMETER; any other name does nothing. On Error Resume Next is in force for the whole
    ''' routine, so a failing statement is skipped and the next one runs.
    ''' </summary>
    Sub PatientenausSchnittstelle(COmmand As String, sender As Object, e As System.EventArgs)
        On Error Resume Next

        Dim _tmpdata As New DataTable
        Select Case UCase(_BELLATIA_Main_Config.PatientDataInterface)
            Case Is = "VDDSMEDIA"
                Dim tmpfile As String
                Dim tmpText As String
                Dim Statement As String
                tmpfile = Trim(COmmand)

                _BELLATIA_Main_Config.VDDSMEDIA_File = ""
                _BELLATIA_Main_Config.VDDSMEDIA_File = tmpfile
                ' Clearing in "neu" mode first means keys missing from the file leave fields empty
                ' rather than holding the previous patient.
                _Patient_Felder_sperren("neu")

                ' Each key is read into a fresh 254-character buffer. GetPrivateProfileString
                ' returns the given default "" for a missing key and cuts longer values to fit the
                ' buffer.
                Dim FileText As New System.Text.StringBuilder(254)

                APIFunctions.GetPrivateProfileString("Patient", "PVS", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_PVS = tmpText
                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "BVS", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_BVS = tmpText

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "FROMPVS", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_FROMPVS = tmpText

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "PRXNR", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                ' Behandler defaults to 1, a numeric PRXNR replaces it, and VDDSIgnorePRXNR forces
                ' 1 again. For example, PRXNR "3" gives 3, and an empty value keeps 1.
                _BELLATIA_Main_Config.Behandler = 1
                If IsNumeric(tmpText) = True Then _BELLATIA_Main_Config.Behandler = CInt(tmpText)

                If _BELLATIA_Main_Config.VDDSIgnorePRXNR = True Then _BELLATIA_Main_Config.Behandler = 1


                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "PATID", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString

                ' CLng normalizes the id; for example, PATID "0042" ends up as 42 in both the
                ' shared value and the number box.
                _BELLATIA_Main_Config.PatientData_PNUM = 0
                If Len(Trim(tmpText)) > 0 Then _BELLATIA_Main_Config.PatientData_PNUM = tmpText
                _BELLATIA_Main_Config.PatientData_PNUM = CLng(_BELLATIA_Main_Config.PatientData_PNUM)
                txt_Patient.Text = _BELLATIA_Main_Config.PatientData_PNUM
                ' Imported fields are flagged as modified so that, when the patient already
                ' exists, the UPDATE writes them. txt_Titel, txt_staat, txt_tel2 and txt_fax are
                ' not filled from the file, stay unflagged, and keep their stored values.
                txt_Patient.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "LASTNAME", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_Nachname.Text = tmpText
                txt_Nachname.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "FIRSTNAME", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_vorname.Text = tmpText
                txt_vorname.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "BIRTHDAY", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString

                ' BIRTHDAY arrives as eight digits, year first, and the dots split it as
                ' YYYY.MM.DD. An empty value gives "..", which fails IsDate, so the birth date is
                ' not updated, or is NULL for a new patient.
                tmpText = Mid(tmpText, 1, 4) & "." & Mid(tmpText, 5, 2) & "." & Mid(tmpText, 7, 2)


                txt_gebdatum.Text = tmpText
                txt_gebdatum.Modified = True


                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "SEX", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_geschlecht.Text = tmpText
                ' The SEX value goes through _Patient_sex_check, so M, W or F is mapped onto the
                ' radio buttons.
                _Patient_sex_check()

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "STREET", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_strasse.Text = tmpText
                txt_strasse.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "CITY", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_ort.Text = tmpText
                txt_ort.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "ZIP", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_plz.Text = tmpText
                txt_plz.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "HOMEPHONE", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_tel.Text = tmpText
                txt_tel.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "EMAIL", "", FileText, FileText.Capacity, tmpfile)
                tmpText = ""
                tmpText = FileText.ToString
                txt_email.Text = tmpText
                txt_email.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "CELLULAR", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_mobil.Text = tmpText
                txt_mobil.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "INSURANCENUMBER", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                txt_svnr.Text = tmpText
                txt_svnr.Modified = True

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "MAKEMMOS", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_MAKEMMOS = 0
                ' The preset 0 matters here. CInt of an empty or non-numeric value throws, On
                ' Error Resume Next skips the assignment, and the preset stays. INFO, PVSIMP and
                ' THUMBNAILS follow the same pattern.
                _BELLATIA_Main_Config.VDDSMEDIA_MAKEMMOS = CInt(tmpText)

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "DATE", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_DATE = ""
                _BELLATIA_Main_Config.VDDSMEDIA_DATE = tmpText

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "INFO", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_INFO = 0
                _BELLATIA_Main_Config.VDDSMEDIA_INFO = CInt(tmpText)

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "PVSIMP", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_PVSIMP = 0
                _BELLATIA_Main_Config.VDDSMEDIA_PVSIMP = CInt(tmpText)

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "THUMBNAILS", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILS = 0
                _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILS = CInt(tmpText)

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "THUMBNAILSX", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                ' A missing value keeps the preset 320, and an explicit 0 is also replaced by 320.
                ' THUMBNAILSY does the same with 200.
                _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSX = 320
                _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSX = CInt(tmpText)
                If _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSX = 0 Then _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSX = 320

                FileText = Nothing
                FileText = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("Patient", "THUMBNAILSY", "", FileText, FileText.Capacity, tmpfile)

                tmpText = ""
                tmpText = FileText.ToString
                _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSY = 200
                _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSY = CInt(tmpText)
                If _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSY = 0 Then _BELLATIA_Main_Config.VDDSMEDIA_THUMBNAILSY = 200

                ' With MAKEMMOS 0, the routine writes Ready=1 into the Patient section of the same
                ' file.
                If _BELLATIA_Main_Config.VDDSMEDIA_MAKEMMOS = 0 Then APIFunctions.WritePrivateProfileString("Patient", "Ready", "1", tmpfile)
                ' Whether the id exists decides the tag. _Patient_save then updates an existing
                ' patient's flagged fields or inserts a new row, and the reload and lock that
                ' follow show the stored record.
                Statement = "Select patnummer from patient where patnummer = " & _BELLATIA_Main_Config.PatientData_PNUM
                DB_Open()
                DB_Command(Statement, "S", _tmpdata)
                Statement = ""
                If Len(GetFieldValue("patnummer", _tmpdata)) > 0 Then
                    txt_Patient.Tag = ""
                Else
                    txt_Patient.Tag = "neu"
                End If
                _Patient_save()
                _Patient_change_proz(sender, e)
                _Patient_Felder_sperren("sperren")
                ' The marker is computed from the final patient number, after saving.
                _BELLATIA_Main_Config.VDDSMEDIA_MARKER = _VDDS_Marker(CLng(_BELLATIA_Main_Config.PatientData_PNUM))
            Case Is = "SOFTDENT"

                ' SOFTDENT only loads an existing patient; nothing is written to the database. The
                ' document folder is read from s_parameter and given a trailing backslash, so docs
                ' becomes docs\.
                _BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis = ""

                Dim Statement As String
                Dim Finds As Integer
                Dim Findpos1 As Integer
                Dim tmppc As String
                Dim NextPos As Integer


                Statement = "Select textangabe from s_parameter where Bezeichnung = 'Text_Dokumentenverzeichnis'"
                DB_Open()
                DB_Command(Statement, "S", _tmpdata)
                _BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis = GetFieldValue("textangabe", _tmpdata)

                If Mid(_BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis, Len(_BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis), 1) <> "\" Then
                    _BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis = _BELLATIA_Main_Config.SoftDent_Text_Dokumentenverzeichnis & "\"
                End If


                ' The command is expected as "-P<number> -BEH<value> -DSN<value>", using 1-based
                ' InStr positions. For example, in "-P1042 -BEH2 -DSN abc", -BEH is at 8, so Mid
                ' from 3 for 5 characters yields "1042 ", trimmed to 1042.
                Finds = InStr(COmmand, "-P")
                Findpos1 = InStr(COmmand, "-BEH")

                If Finds >= 0 And Findpos1 > Finds Then
                    tmppc = Trim(Mid(COmmand, Finds + 2, Findpos1 - Finds - 2))
                    _BELLATIA_Main_Config.PatientData_PNUM = 0
                    _BELLATIA_Main_Config.PatientData_PNUM = tmppc
                End If

                Finds = Findpos1

                ' The search for -DSN starts at the -BEH position; in the example it is found at
                ' 14, and Mid from 12 for 2 characters gives Behandler 2.
                Findpos1 = InStr(Finds, COmmand, "-DSN")
                If Findpos1 > Finds Then
                    tmppc = Trim(Mid(COmmand, Finds + 4, Findpos1 - Finds - 4))
                    _BELLATIA_Main_Config.Behandler = 1
                    _BELLATIA_Main_Config.Behandler = tmppc
                End If

                Finds = Findpos1

                ' Everything after -DSN becomes the connection string. In the example, Mid from 18
                ' for 21-14-3 = 4 characters gives " abc", trimmed to abc.
                NextPos = Len(COmmand)
                If NextPos > Finds Then
                    tmppc = ""
                    tmppc = Trim(Mid(COmmand, Finds + 4, Len(COmmand) - Finds - 3))
                    _BELLATIA_Main_Config.PatientDataInterface_Connectionsstring = ""
                    _BELLATIA_Main_Config.PatientDataInterface_Connectionsstring = tmppc

                End If
                ' With no patient number, nothing is loaded and the form keeps its state.
                If _BELLATIA_Main_Config.PatientData_PNUM = 0 Then Exit Sub
                _Patient_change_proz(sender, e)
                _Patient_Felder_sperren("sperren")

            ' PARAMETER only fills shared config values from "-P... -NN... -VN... -GEB...
            ' -SEX...", with an optional trailing "-BEH...". The fields, the database and
            ' PatChange are not touched. Each value runs from after its marker to the next marker,
            ' so the markers must appear in this order.
            Case Is = "PARAMETER"
                Dim Finds As Integer
                Dim Findpos1 As Integer
                Dim tmppc As String
                Dim NextPos As Integer


                Finds = InStr(COmmand, "-P")
                Findpos1 = InStr(COmmand, "-NN")
                If Finds >= 0 And Findpos1 > Finds Then
                    tmppc = Trim(Mid(COmmand, Finds + 2, Findpos1 - Finds - 2))
                    _BELLATIA_Main_Config.PatientData_PNUM = 0
                    _BELLATIA_Main_Config.PatientData_PNUM = tmppc
                End If

                Finds = Findpos1

                Findpos1 = InStr(Finds, COmmand, "-VN")

                If Findpos1 > Finds Then
                    ' -NN and -VN are three characters long, so their values start three past the
                    ' marker; after -GEB and -SEX they start four past.
                    tmppc = Trim(Mid(COmmand, Finds + 3, Findpos1 - Finds - 3))
                    _BELLATIA_Main_Config.PatientData_NNAM = ""
                    _BELLATIA_Main_Config.PatientData_NNAM = tmppc
                End If


                Finds = Findpos1
                Findpos1 = InStr(Finds, COmmand, "-GEB")
                If Findpos1 > Finds Then
                    tmppc = Trim(Mid(COmmand, Finds + 3, Findpos1 - Finds - 3))


                    _BELLATIA_Main_Config.PatientData_VNAM = ""
                    _BELLATIA_Main_Config.PatientData_VNAM = tmppc

                End If

                Finds = Findpos1
                Findpos1 = InStr(Finds, COmmand, "-SEX")

                If Findpos1 > Finds Then
                    tmppc = Trim(Mid(COmmand, Finds + 4, Findpos1 - Finds - 4))
                    _BELLATIA_Main_Config.PatientData_GEB = ""
                    _BELLATIA_Main_Config.PatientData_GEB = tmppc
                End If

                Finds = Findpos1
                NextPos = Len(COmmand)

                ' Without -BEH, the rest of the string after -SEX is the sex and Behandler is 1.
                ' With -BEH, the sex ends there and the rest becomes Behandler. For example,
                ' "-SEXM" at position 20 of a 24-character string: Mid from 24 for 24-20-3 = 1
                ' character gives M.
                Findpos1 = InStr(Finds, COmmand, "-BEH")
                If Findpos1 = 0 Then
                    _BELLATIA_Main_Config.Behandler = 1
                    NextPos = Len(COmmand)
                    If NextPos > Finds Then
                        tmppc = ""
                        tmppc = Trim(Mid(COmmand, Finds + 4, Len(COmmand) - Finds - 3))
                        _BELLATIA_Main_Config.PatientData_SEX = ""
                        _BELLATIA_Main_Config.PatientData_SEX = tmppc
                    End If

                Else

                    If NextPos > Finds Then
                        tmppc = ""
                        tmppc = Trim(Mid(COmmand, Finds + 4, Findpos1 - Finds - 4))
                        _BELLATIA_Main_Config.PatientData_SEX = ""
                        _BELLATIA_Main_Config.PatientData_SEX = tmppc

                    End If
                    Finds = Findpos1
                    NextPos = Len(COmmand)
                    If NextPos > Finds Then
                        tmppc = ""
                        tmppc = Trim(Mid(COmmand, Finds + 4, Len(COmmand) - Finds - 3))
                        _BELLATIA_Main_Config.Behandler = 1
                        _BELLATIA_Main_Config.Behandler = tmppc
                    End If
                End If

            ' GDT reads the file line by line in the system's default ANSI code page and maps
            ' known field ids to the entry fields. It then saves the patient, reloads it, and
            ' deletes the file.
            Case Is = "GDT"
                Dim tmpfile As String
                Dim Statement As String

                tmpfile = Trim(COmmand)

                _BELLATIA_Main_Config.VDDSMEDIA_File = ""
                _BELLATIA_Main_Config.VDDSMEDIA_File = tmpfile
                ' An empty path stops before the form is cleared.
                If _BELLATIA_Main_Config.VDDSMEDIA_File = "" Then Exit Sub
                _Patient_Felder_sperren("neu")

                Dim objStreamReader As System.IO.StreamReader
                objStreamReader = New System.IO.StreamReader(tmpfile, System.Text.Encoding.Default)
                ' A file that cannot be opened leaves the reader at Nothing, and the loop below would
                ' resume into its body forever.
                If objStreamReader Is Nothing Then
                    _Patient_Felder_sperren("sperren")
                    Exit Sub
                End If
                Dim fileLine As String
                Dim Fieldname As String
                Dim FieldVaue As String
                ' Peek returns -1 at the end of the file, which ends the loop.
                While objStreamReader.Peek > 0
                    fileLine = objStreamReader.ReadLine
                    Fieldname = fileLine.Substring(3, 4)

                    FieldVaue = ""
                    FieldVaue = fileLine.Substring(7)

                    Select Case Fieldname
                        Case "3000"
                            txt_Patient.Text = FieldVaue
                            txt_Patient.Modified = True
                            _BELLATIA_Main_Config.PatientData_PNUM = 0
                            ' Id 3000 carries the patient number; an empty value leaves
                            ' PatientData_PNUM at 0.
                            If Len(Trim(FieldVaue)) > 0 Then _BELLATIA_Main_Config.PatientData_PNUM = FieldVaue
                        Case "3101"
                            txt_Nachname.Text = FieldVaue
                            txt_Nachname.Modified = True
                        Case "3102"
                            txt_vorname.Text = FieldVaue
                            txt_vorname.Modified = True
                        Case "3103"

                            ' 3103 arrives as eight digits, day first, and the dots turn it into
                            ' DD.MM.YYYY.
                            FieldVaue = Mid(FieldVaue, 1, 2) & "." & Mid(FieldVaue, 3, 2) & "." & Mid(FieldVaue, 5, 4)

                            txt_gebdatum.Text = FieldVaue
                            txt_gebdatum.Modified = True
                        Case "3104"
                            txt_Titel.Text = FieldVaue
                            txt_Titel.Modified = True

                        Case "3106"
                            txt_ort.Text = FieldVaue
                            txt_ort.Modified = True
                            If InStr(FieldVaue, " ") > 0 Then
                                ' 3106 holds postal code and city together and is split at the
                                ' first space; for example, "12345 Town" gives txt_plz "12345" and
                                ' txt_ort "Town". Without a space, the whole value stays in the
                                ' city field.
                                txt_plz.Text = FieldVaue.Substring(0, InStr(FieldVaue, " ") - 1)
                                txt_plz.Modified = True
                                txt_ort.Text = FieldVaue.Substring(InStr(FieldVaue, " "))
                                txt_ort.Modified = True
                            End If
                        Case "3107"
                            txt_strasse.Text = FieldVaue
                            txt_strasse.Modified = True
                        Case "3110"
                            ' A sex value longer than one character is replaced by 1, which
                            ' _Patient_sex_check_GDT maps to M.
                            If FieldVaue.Length > 1 Then FieldVaue = 1

                            txt_geschlecht.Text = FieldVaue
                            Call _Patient_sex_check_GDT()
                        Case Else
                    End Select

                End While
                ' The GDT fields read here carry no Behandler, so it is set to 1.
                _BELLATIA_Main_Config.Behandler = 1
                objStreamReader.Close()
                objStreamReader.Dispose()

                ' Same existence test as for VDDSMEDIA: an empty tag for a known patient means
                ' update, and "neu" means insert.
                Statement = "Select patnummer from patient where patnummer = " & _BELLATIA_Main_Config.PatientData_PNUM
                DB_Open()
                DB_Command(Statement, "S", _tmpdata)
                Statement = ""
                If Len(GetFieldValue("patnummer", _tmpdata)) > 0 Then
                    txt_Patient.Tag = ""
                Else
                    txt_Patient.Tag = "neu"
                End If
                _Patient_save()
                _Patient_change_proz(sender, e)
                _Patient_Felder_sperren("sperren")
                ' The file is deleted after import, so the same file is not taken twice.
                Dim objFile As New System.IO.FileInfo(tmpfile)
                objFile.Delete()
                objFile = Nothing
            Case Else
        End Select
retlbl:
        Exit Sub
        MsgBox(Err.Description, MsgBoxStyle.Information, "Fehler")
        Resume Next
    End Sub

    Private Sub btn_Delete_Click(sender As System.Object, e As System.EventArgs) Handles btn_Delete.Click

    End Sub
End Class
