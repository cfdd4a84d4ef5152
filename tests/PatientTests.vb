Imports MedicalEDA

''' <summary>
''' The patient jobs of MedicalEDA: the hand-over from practice software, the patient panel with its
''' search, the picture search, through the program's own classes on a practice made for each test;
''' the batch export at start as the program runs. The program's settings are module state, so these
''' tests run one after another.
''' </summary>
<Collection("MedicalEDA")>
Public Class PatientTests
    Implements IDisposable

    Private ReadOnly practice As New Practice

    Public Sub New()
        _BELLATIA_Main_Config = New BELLATIA_Main_Config_Struct
        _BELLATIA_Main_Config._LocalSettingsFileEDA = practice.SettingsFile
        _BELLATIA_Main_Config.PatientDataInterface = "VDDSMedia"
        practice.OpenInProgram()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OLEConection.Close()
        If ODBC_Conection IsNot Nothing Then ODBC_Conection.Close()
        practice.Dispose()
    End Sub

    ''' <summary>Runs start, which opens a modal T, and hands the dialog to answer once it shows.</summary>
    Private Shared Sub Answering(Of T As Form)(start As Action, answer As Action(Of T))
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim dialog = Application.OpenForms.OfType(Of T).LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                       If dialog Is Nothing Then Return
                                       timer.Stop()
                                       answer(dialog)
                                   End Sub
            timer.Start()
            start()
        End Using
    End Sub

    <Fact>
    Public Sub VDDS_exchange_file_saves_the_patient_once_and_answers_ready()
        Dim patient As New UcoPatient
        For Each name In {"Vogle", "Vogel"}
            File.WriteAllText(practice.Exchange, "[Patient]" & vbCrLf & "PVS=TEST" & vbCrLf & "PRXNR=2" & vbCrLf & "PATID=3001" & vbCrLf &
                "LASTNAME=" & name & vbCrLf & "FIRSTNAME=Karl" & vbCrLf & "BIRTHDAY=19851224" & vbCrLf & "MAKEMMOS=0" & vbCrLf)
            patient.PatientenausSchnittstelle(practice.Exchange, Nothing, Nothing)
        Next

        Assert.Equal(1L, CLng(practice.Sql("select count(*) from patient where patnummer = 3001")))
        Assert.Equal("Vogel", practice.Sql("select Nachname from patient where patnummer = 3001"))
        Assert.Equal("Karl", patient.txt_vorname.Text)
        Assert.Equal(2, _BELLATIA_Main_Config.Behandler)
        Assert.Equal("1", Practice.Entry(practice.Exchange, "Patient", "Ready"))
    End Sub

    <Fact>
    Public Sub GDT_file_saves_the_patient_and_is_deleted()
        Dim gdt = Path.Combine(practice.Root, "patient.gdt")
        File.WriteAllText(gdt, "01380006301" & vbCrLf & "01430004711" & vbCrLf & "0143101Becker" & vbCrLf & "017310305061992" & vbCrLf &
            "0213106" & "10115 Berlin" & vbCrLf & "00931102" & vbCrLf)
        _BELLATIA_Main_Config.PatientDataInterface = "GDT"

        Dim patient As New UcoPatient
        patient.PatientenausSchnittstelle(gdt, Nothing, Nothing)

        Assert.False(File.Exists(gdt))
        Assert.Equal("Becker", practice.Sql("select Nachname from patient where patnummer = 4711"))
        Assert.Equal("05.06.1992", practice.Sql("select patgeburtsdatum from patient where patnummer = 4711"))
        Assert.Equal("10115", practice.Sql("select postleitzahl from patient where patnummer = 4711"))
        Assert.Equal("Berlin", practice.Sql("select ort from patient where patnummer = 4711"))
        Assert.Equal("W", practice.Sql("select patgeschlecht from patient where patnummer = 4711"))

        ' Male, the sex that a new entry starts with, is saved as M too.
        File.WriteAllText(gdt, "01430004712" & vbCrLf & "0143101Becker" & vbCrLf & "00931101" & vbCrLf)
        patient.PatientenausSchnittstelle(gdt, Nothing, Nothing)
        Assert.Equal("M", practice.Sql("select patgeschlecht from patient where patnummer = 4712"))

        ' A file that is not there ends the import.
        Dim missing = Threading.Tasks.Task.Run(Sub() patient.PatientenausSchnittstelle(gdt, Nothing, Nothing))
        Assert.True(missing.Wait(10000))
    End Sub

    <Fact>
    Public Sub Parameters_give_the_patient_with_and_without_a_practitioner()
        _BELLATIA_Main_Config.PatientDataInterface = "Parameter"
        Dim patient As New UcoPatient
        Dim c As BELLATIA_Main_Config_Struct

        patient.PatientenausSchnittstelle("-P5005 -NNKrause -VNOtto -GEB01.01.1970 -SEXM -BEH2", Nothing, Nothing)
        c = _BELLATIA_Main_Config
        Assert.Equal({"5005", "Krause", "Otto", "01.01.1970", "M", "2"}, {c.PatientData_PNUM.ToString, c.PatientData_NNAM, c.PatientData_VNAM, c.PatientData_GEB, c.PatientData_SEX, c.Behandler.ToString})

        patient.PatientenausSchnittstelle("-P5006 -NNLang -VNEva -GEB02.02.1980 -SEXW", Nothing, Nothing)
        c = _BELLATIA_Main_Config
        Assert.Equal({"5006", "Lang", "Eva", "02.02.1980", "W", "1"}, {c.PatientData_PNUM.ToString, c.PatientData_NNAM, c.PatientData_VNAM, c.PatientData_GEB, c.PatientData_SEX, c.Behandler.ToString})
    End Sub

    <Fact>
    Public Sub SoftDent_loads_the_patient_through_the_connection_string_it_is_given()
        Dim database = Path.Combine(practice.Root, "softdent.db")
        File.Copy(Path.Combine(practice.Daten, "daten.mdb"), database)
        Using con As New Odbc.OdbcConnection("Driver=SQLite3;Database=" & database), cmd As New Odbc.OdbcCommand("insert into patient (patnummer, Nachname, Vorname) values (777, 'Sommer', 'Lisa')", con)
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
        _BELLATIA_Main_Config.PatientDataInterface = "SoftDent"

        Dim patient As New UcoPatient
        patient.PatientenausSchnittstelle("-P777 -BEH1 -DSNDriver=SQLite3;Database=" & database, Nothing, Nothing)

        Assert.Equal("Sommer", patient.txt_Nachname.Text)
        Assert.Equal("Lisa", _BELLATIA_Main_Config.PatientData_VNAM)
        Assert.Equal(0L, CLng(practice.Sql("select count(*) from patient where patnummer = 777")))

        ' The next open closes the connection before it.
        Dim first = ODBC_Conection
        DB_Open()
        Assert.Equal(ConnectionState.Closed, first.State)
    End Sub

    <Fact>
    Public Sub Patient_panel_finds_a_patient_and_saves_a_new_one_under_the_proposed_number()
        practice.Sql("insert into patient (patnummer, Nachname, Vorname) values (1001, 'Müller', 'Anna'), (1002, 'Meier', 'Hans')")
        Using host As New Form, patient As New UcoPatient
            host.Controls.Add(patient)
            host.Show()
            patient._Init()
            Dim listed = 0

            Answering(Of frmPatientSuche)(AddressOf patient.btn_ViewEdit.PerformClick,
                                          Sub(search)
                                              search.txt_Suche.Text = "mei"
                                              listed = search.dgv_Patienten.Rows.Count
                                              search.btn_OK.PerformClick()
                                          End Sub)
            Assert.Equal(1, listed)
            Assert.Equal("Meier", patient.txt_Nachname.Text)
            Assert.Equal(1002L, _BELLATIA_Main_Config.PatientData_PNUM)

            patient.btn_Neu.PerformClick()
            patient.btn_nnummer.PerformClick()
            patient.txt_Nachname.Text = "Neumann"
            patient.btn_save.PerformClick()

            ' A number that is taken is refused, and the new entries stay.
            patient.btn_Neu.PerformClick()
            patient.txt_Patient.Text = "1003"
            patient.txt_Nachname.Text = "Doppelt"
            Answering(Of Form)(AddressOf patient.btn_save.PerformClick, Sub(box) box.Close())
            Assert.Equal("Doppelt", patient.txt_Nachname.Text)
            Assert.Equal("neu", patient.txt_Patient.Tag)
        End Using

        Assert.Equal("Neumann", practice.Sql("select Nachname from patient where patnummer = 1003"))
        Assert.Equal(1003L, _BELLATIA_Main_Config.PatientData_PNUM)
    End Sub

    <Fact>
    Public Sub Patient_search_for_copying_hands_back_the_chosen_number_or_0_and_keeps_the_patient()
        practice.Sql("insert into patient (patnummer, Nachname) values (1001, 'Müller'), (1002, 'Meier')")
        For Each chosen In {True, False}
            _BELLATIA_Main_Config.PatientData_PNUM = 1001
            _BELLATIA_Main_Config.PatientData_PATMove_PNUM = 0
            _BELLATIA_Main_Config.PatientData_PATMove_Action = True
            Using search As New frmPatientSuche
                Answering(Of frmPatientSuche)(Sub() search.ShowDialog(),
                                              Sub(f)
                                                  f.txt_Suche.Text = "1002"
                                                  If chosen Then f.btn_OK.PerformClick() Else f.btn_Abbruch.PerformClick()
                                              End Sub)
            End Using

            Assert.Equal(If(chosen, 1002L, 0L), _BELLATIA_Main_Config.PatientData_PATMove_PNUM)
            Assert.Equal(1001L, _BELLATIA_Main_Config.PatientData_PNUM)
            Assert.False(_BELLATIA_Main_Config._Patient_Change)
            Assert.False(_BELLATIA_Main_Config.PatientData_PATMove_Action)
        Next
    End Sub

    <Fact>
    Public Sub Picture_search_lists_a_group_and_opens_the_picture()
        practice.AddPictures(42, Practice.Picture("a.jpg", Nothing))
        Dim jpg = Path.Combine(practice.Daten, "1", "000042", "01", "a.jpg")
        Using picture As New Bitmap(40, 30)
            picture.Save(jpg, Imaging.ImageFormat.Jpeg)
            picture.Save(jpg & ".small", Imaging.ImageFormat.Jpeg)
        End Using
        practice.Sql("insert into s_texte (Art, stext, sortierung) values (1001, 'Kontrolle', 1)")
        practice.Sql("update T_Texte set Gruppe = 'Kontrolle'")
        File.AppendAllText(practice.SettingsFile, "Pos_Main_Left=0" & vbCrLf & "Pos_Main_Top=0" & vbCrLf)

        ' The search window shows the selected pictures too: none here.
        BELLATIA_ImagesSelected_count = 0
        Using search As New frmSearchPciture
            search.Show()
            Application.DoEvents()
            search.comb_gruppe.SelectedIndex = 0
            Assert.Equal("Muster (42)", search.SucheDataGridView.Rows(0).Cells("patient").Value)
            search.Button1.PerformClick()
        End Using

        Dim viewer = Application.OpenForms.OfType(Of frm_ImageViewer).Single()
        viewer.Close()
        Assert.Equal(practice.Daten & "\1\000042\01\a.jpg", BELLATIA_SelFileListBox.Items(0))
    End Sub

    <Fact>
    Public Sub VDDS_info_request_hands_over_the_patient_and_writes_the_picture_list()
        Dim ids = practice.AddPictures(3001, Practice.Picture("a.jpg", "a"), Practice.Picture("b.avi", "b"))
        File.WriteAllText(practice.Exchange, "[Patient]" & vbCrLf & "PVS=TEST" & vbCrLf & "PRXNR=1" & vbCrLf & "PATID=3001" & vbCrLf &
            "LASTNAME=Muster" & vbCrLf & "MAKEMMOS=1" & vbCrLf & "INFO=1" & vbCrLf)

        ' What the start does with this request before it closes the program.
        Dim patient As New UcoPatient
        patient.PatientenausSchnittstelle(practice.Exchange, Nothing, Nothing)
        Assert.Equal(1, _BELLATIA_Main_Config.VDDSMEDIA_INFO * _BELLATIA_Main_Config.VDDSMEDIA_MAKEMMOS)
        Assert.Equal("", Practice.Entry(practice.Exchange, "Patient", "Ready"))
        _VDDS_BildExport(1, _BELLATIA_Main_Config.PatientData_PNUM)

        Assert.Equal("2", Practice.Entry(practice.Exchange, "MMOS", "COUNT"))
        Assert.Equal(ids(0).ToString, Practice.Entry(practice.Exchange, "MMO1", "MMOID"))
        Assert.Equal("Video", Practice.Entry(practice.Exchange, "MMO2", "Type"))
        Assert.Equal("1", Practice.Entry(practice.Exchange, "Patient", "Ready"))
    End Sub

End Class
