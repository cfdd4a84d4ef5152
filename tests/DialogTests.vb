Imports Leadtools.WinForms
Imports MedicalEDA

''' <summary>
''' The main program's selection list with print and Word report, settings, licence and info
''' dialogs, through its own forms on a practice made for each test. The forms share the program's
''' global settings, so these tests run one after another.
''' </summary>
<Collection("MedicalEDA")>
Public Class DialogTests

    ''' <summary>Points the program's settings file and data file at the practice, as _Startup does.</summary>
    Private Shared Sub Open(practice As Practice)
        _BELLATIA_Main_Config._LocalSettingsFileEDA = practice.SettingsFile
        _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia"
        _BELLATIA_Main_Config.MEDAVersion = 2
        If OLEConection IsNot Nothing Then OLEConection.Close()
        practice.OpenInProgram()
    End Sub

    ''' <summary>
    ''' Runs a step that opens modal windows; each window that comes up is handed to answer, and
    ''' closed without one (a message box is always closed).
    ''' </summary>
    Private Shared Sub Answering(run As Action, Optional answer As Action(Of Form) = Nothing)
        Dim seen As New HashSet(Of Form)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Not f.Visible OrElse Not f.Modal OrElse Not seen.Add(f) Then Continue For
                                           If f.GetType().Name = "MessageBoxForm" OrElse answer Is Nothing Then f.Close() Else answer(f)
                                       Next
                                   End Sub
            timer.Start()
            run()
        End Using
    End Sub

    ''' <summary>The control of that name, or without a name the first of that type.</summary>
    Private Shared Function Find(Of T As Control)(parent As Control, Optional name As String = Nothing) As T
        If name IsNot Nothing Then Return CType(parent.Controls.Find(name, True)(0), T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return CType(c, T)
            Dim inner = Find(Of T)(c)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Selected_pictures_come_from_the_browser_can_be_taken_out_and_go_into_a_Word_report()
        Using practice As New Practice
            Open(practice)
            Dim folder = Path.Combine(practice.Daten, "1", "000042", "01")
            Directory.CreateDirectory(folder)
            For Each c In {Color.Red, Color.Blue}
                Using b As New Bitmap(32, 24)
                    Using g = Graphics.FromImage(b) : g.Clear(c) : End Using
                    b.Save(Path.Combine(folder, c.Name & ".jpg"), Imaging.ImageFormat.Jpeg)
                    b.Save(Path.Combine(folder, c.Name & ".jpg.small"), Imaging.ImageFormat.Jpeg)
                End Using
            Next
            Directory.CreateDirectory(Path.Combine(practice.Daten, "template"))
            File.Copy(Path.Combine(Practice.BinDir, "template", "Bericht.rtf"), Path.Combine(practice.Daten, "template", "Bericht.rtf"))
            With _BELLATIA_Main_Config
                .Datenpfad_aktuell = practice.Daten & "\1\000042\01\"
                .PatientData_NNAM = "Muster"
                .PatientData_PAT_NUMMER = 1
                .WordDruckeSpeichern = True
            End With
            BELLATIA_ImagesSelected_count = 0

            ' The main browser shows the tab; its selection is added to the list.
            Dim browser As New UcoThumbnailBrowser
            browser._LoadImages(_BELLATIA_Main_Config.Datenpfad_aktuell, "", False, False, False)
            Dim items = Find(Of RasterThumbnailBrowser)(browser).Items
            For Each item As RasterImageListItem In items : item.Selected = True : Next
            Dim list As New UcoSelectedImages
            list._init()
            list._AddSelectedItemsSelectedImages(browser._GetSelectedItems())
            Assert.Equal(2, BELLATIA_ImagesSelected_count)

            ' Taken out of the list again, by its selection there.
            Dim tools = Find(Of ToolStrip)(list, "ToolStrip1")
            Find(Of RasterThumbnailBrowser)(list).Items(0).Selected = True
            tools.Items("btn_delete").PerformClick()
            Assert.Equal(1, BELLATIA_ImagesSelected_count)
            Assert.Equal("Red.jpg.small", BELLATIA_ImagesSelected(0).loadpattern)

            ' The Word report from the template chosen in frmWordFileAuswahl, kept with the patient.
            Answering(Sub() tools.Items("ToolStripButton1").PerformClick(), Sub(f) Find(Of Button)(f, "btn_next").PerformClick())
            Dim report = Directory.GetFiles(folder, "*.rtf").Single()
            Dim text = File.ReadAllText(report)
            Assert.Contains("{\*\bkmkstart LASTNAME}Muster{\*\bkmkend LASTNAME}", text)
            Assert.Contains("{\*\bkmkstart Image_1}{\pict\pngblip", text)
            Assert.Contains("{\*\bkmkstart Image_2}{\*\bkmkend Image_2}", text)
            Assert.Equal(Path.GetFileName(report), practice.Sql("select Filenamen from T_Texte where pat_nummer = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub Settings_are_saved_to_the_settings_file_and_the_database_and_load_again()
        Using practice As New Practice
            Open(practice)
            _BELLATIA_Main_Config._ConfigKennwort = ""
            Dim config As New frmConfig
            Answering(Sub() config.Show())
            Find(Of TextBox)(config, "txt_Arztname").Text = "Dr. Test"
            Find(Of CheckBox)(config, "Chk_EMC").Checked = True
            Dim tab2 = Find(Of TextBox)(config, "btn_Menu_2")
            tab2.Text = "Roentgen"
            tab2.Modified = True
            ' What frm_Kennwort leaves when a password is typed.
            _BELLATIA_Main_Config._ConfigKennwortEingabe = "geheim"

            Answering(Sub() Find(Of Button)(config, "cmd_OK").PerformClick())

            Assert.True(_BELLATIA_Main_Config._Config_Prog_Close)
            Assert.Equal("Dr. Test", Practice.Entry(practice.SettingsFile, "Allgemein", "ArztPraxisname"))
            Assert.Equal("True", Practice.Entry(practice.SettingsFile, "Allgemein", "EMC"))
            Assert.Equal("2", Practice.Entry(practice.SettingsFile, "Allgemein", "MEDAVersion"))
            Assert.Equal("Roentgen", _TabReiter_laden(2))
            Assert.Equal("geheim", _Mandant_laden())
            Dim again As New frmConfig
            Answering(Sub() again.Show())
            Assert.Equal("Dr. Test", Find(Of TextBox)(again, "txt_Arztname").Text)
            Assert.True(Find(Of CheckBox)(again, "Chk_EMC").Checked)
            again.Close()
        End Using
    End Sub

    <Fact>
    Public Sub A_licence_entry_that_the_check_refuses_is_not_stored()
        Using practice As New Practice
            Open(practice)
            _Lizenz_laden()
            Dim dialog As New frm_Lizenz
            dialog.Show()
            ' A wrong licence number, and serial number 0 (no licence), whose checksum is 0.
            For Each entry In {({"12345", "1"}), ({"0", "0"})}
                Find(Of TextBox)(dialog, "txt_LizenzText").Text = "Praxis Test"
                Find(Of TextBox)(dialog, "txt_SerNr").Text = entry(0)
                Find(Of TextBox)(dialog, "txt_Basis").Text = entry(1)
                Find(Of Button)(dialog, "btn_Uebernehmen").PerformClick()

                Assert.Equal("Lizenz ungültig - nicht übernommen", Find(Of Label)(dialog, "lbl_Ergebnis").Text)
                Assert.Equal(0L, CLng(practice.Sql("select SerNr from lizenz")))
                Assert.Equal(-1L, CLng(practice.Sql("select Lizenz from v_modul where ModulNr = 8001")))
                Assert.Equal(0L, _BELLATIA_Main_Config.LizenzSerNr)
            Next
            dialog.Close()
        End Using
    End Sub

    <Fact>
    Public Sub The_info_dialog_shows_the_company_and_logo_of_the_shipped_info_set()
        Dim info As New frm_INFO
        info.infoload(Path.Combine(Practice.BinDir, "info.set"))

        Assert.StartsWith("Internet: ", Find(Of Label)(info, "Label1").Text)
        Assert.Equal("Tel.: 0000/0000000", Find(Of Label)(info, "Label2").Text)
        ' The shipped logo is a blank 1x1 PNG; the designer's placeholder is 16x16.
        Assert.Equal(New Size(1, 1), Find(Of PictureBox)(info, "pict_galnodex").Image.Size)
    End Sub

End Class
