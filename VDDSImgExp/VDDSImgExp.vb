''' <summary>
''' Runs as a one-shot form. On load it reads the interface INI file named on the command line, then
''' sets up the settings and data paths, opens the database, exports the requested images and closes
''' itself. PatientenausSchnittstelle runs first because it fills VDDSMEDIA_File and the MMOID count
''' that the empty-argument check and the export loop use. _CheckLokalSettingsfile must come before
''' _Startup, since _ConfigIniItemlesen reads from the settings path it sets. All steps share state
''' through _BELLATIA_Main_VDDSConfig.
''' </summary>
Public Class VDDSImgExp

    Private Sub VDDSImgExp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call PatientenausSchnittstelle()

        ' With no command-line argument there is no interface file to read or answer, so the form
        ' closes before touching settings or the database.
        If _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File.Length = 0 Then
            Me.Close()
            Exit Sub
        End If


        Call _CheckLokalSettingsfile()

        Call _Startup(sender, e)


        ' Exports the file for each MMOID entry, then writes each copy path and the Ready flag
        ' back into the interface file.
        Call _VDDS_BildExport_MMOIDS(1, CLng(_BELLATIA_Main_VDDSConfig.PatientData_PNUM))

        Me.Close()
    End Sub
    Private Sub _Startup(sender As System.Object, e As System.EventArgs)

        '5.1.2014

        On Error Resume Next

        Dim _tmp As String = ""

        _BELLATIA_Main_VDDSConfig.Datenpfad = ""

        _BELLATIA_Main_VDDSConfig.Datenpfad = _ConfigIniItemlesen("Datenpfad")

        ' A trailing backslash is added because the export joins Datenbankpfad directly to each
        ' record's relative Pfadfile value.
        If Mid(_BELLATIA_Main_VDDSConfig.Datenpfad, Len(_BELLATIA_Main_VDDSConfig.Datenpfad), 1) <> "\" _
        Then

            _BELLATIA_Main_VDDSConfig.Datenpfad = _BELLATIA_Main_VDDSConfig.Datenpfad & "\"

        End If

        _BELLATIA_Main_VDDSConfig.Datenbankpfad = ""

        _BELLATIA_Main_VDDSConfig.Datenbankpfad = _BELLATIA_Main_VDDSConfig.Datenpfad

        _BELLATIA_Main_VDDSConfig.PatientDataInterface = ""

        _BELLATIA_Main_VDDSConfig.PatientDataInterface = _ConfigIniItemlesen("PatientDataInterface")

        _BELLATIA_Main_VDDSConfig.Behandler = 1

        _BELLATIA_Main_VDDSConfig.Datenpfad_bilder = ""

        ' The image path and the database path both come from the same Datenpfad key.
        _BELLATIA_Main_VDDSConfig.Datenpfad_bilder = _ConfigIniItemlesen("Datenpfad")

        If Mid(_BELLATIA_Main_VDDSConfig.Datenpfad_bilder, Len(_BELLATIA_Main_VDDSConfig.Datenpfad_bilder), 1) <> "\" Then

            _BELLATIA_Main_VDDSConfig.Datenpfad_bilder = _BELLATIA_Main_VDDSConfig.Datenpfad_bilder & "\"

        End If

        DB_Open()

    End Sub
    ''' <summary>
    ''' Reads a key from section Allgemein of the per-user settings file. A missing key or file
    ''' yields an empty string, and longer values are cut short by the 254-character buffer.
    ''' </summary>
    Public Function _ConfigIniItemlesen _
                    (ByVal tmpkey As String, Optional ByVal onlyreadregistry As Boolean = False) As String

        Dim _readreturn As String = ""
        Dim lpReturnedstring As System.Text.StringBuilder = Nothing

        On Error Resume Next

        lpReturnedstring = New System.Text.StringBuilder(254)
        Call APIFunctions.GetPrivateProfileString _
             ("Allgemein", tmpkey, "", lpReturnedstring, _
              lpReturnedstring.Capacity, _BELLATIA_Main_VDDSConfig._LocalSettingsFileEDA)
        _readreturn = lpReturnedstring.ToString()


        Return _readreturn

    End Function
    Public Sub PatientenausSchnittstelle()

        On Error Resume Next

        ' The whole trimmed command line is taken as the path of the interface INI file.
        Dim strCon As String = Trim$(Command$)

        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File = ""
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File = strCon

        Dim lpReturnedstring As System.Text.StringBuilder

        lpReturnedstring = New System.Text.StringBuilder(254)
        Call APIFunctions.GetPrivateProfileString _
             ("MMOIDS", "PVS", "", lpReturnedstring, _
              lpReturnedstring.Capacity, strCon)

        Dim teststring As String = ""
        teststring = lpReturnedstring.ToString
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_PVS = teststring


        lpReturnedstring = New System.Text.StringBuilder(254)
        Call APIFunctions.GetPrivateProfileString _
             ("MMOIDS", "COUNT", "", lpReturnedstring, _
              lpReturnedstring.Capacity, strCon)

        Dim teststringx As String = ""
        teststringx = lpReturnedstring.ToString

        ' A blank or missing COUNT leaves the count at 0, so the export loop runs no iterations.
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_MMOIDS_COUNT = 0

        If Len(Trim(teststringx)) > 0 Then
            _BELLATIA_Main_VDDSConfig.VDDSMEDIA_MMOIDS_COUNT = teststringx
        End If


        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_MMOIDS_COUNT = CLng(_BELLATIA_Main_VDDSConfig.VDDSMEDIA_MMOIDS_COUNT)


    End Sub

End Class
