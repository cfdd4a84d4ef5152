''' <summary>
''' The settings file EDA.ini and its registry fallback. This part of mdlEDAGLobal is also
''' compiled into WindowsApplication1, which reads and writes the same settings.
''' </summary>
Partial Module mdlEDAGLobal

    ''' <summary>
    ''' Builds the settings path as roaming application data plus Galnodex\EDA.ini and stores both
    ''' the folder and the file path in the config. An existing file is kept unchanged. Otherwise
    ''' the folder is created and the file is filled once from the registry.
    ''' </summary>
    Public Sub _CheckLokalSettingsfile()
        Dim Appdataroaming As String
        Dim ConfigIniExists As Boolean

        Appdataroaming = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        If Appdataroaming.Substring(Appdataroaming.Length - 1, 1) <> "\" Then
            Appdataroaming &= "\"
        End If
        _BELLATIA_Main_Config._LocalSettingsFolder = Appdataroaming & "Galnodex\"
        Appdataroaming &= "Galnodex\EDA.ini"
        _BELLATIA_Main_Config._LocalSettingsFileEDA = Appdataroaming

        ConfigIniExists = System.IO.File.Exists(_BELLATIA_Main_Config._LocalSettingsFileEDA)

        If ConfigIniExists = True Then Exit Sub

        ' The folder path ends in "\", so Directory is the Galnodex folder itself.
        Dim dInfo As New System.IO.FileInfo(_BELLATIA_Main_Config._LocalSettingsFolder)
        If Not dInfo.Directory.Exists Then dInfo.Directory.Create()
        dInfo = Nothing

        _ReginlokalFIle()
    End Sub

    ''' <summary>
    ''' Copies each listed key from the registry into the Allgemein section of the settings file.
    ''' Reading with onlyreadregistry True makes _ConfigIniItemlesen skip the file while it is being
    ''' filled. WritePrivateProfileString creates the file on the first write. A key missing from
    ''' the registry is written as an empty value. On Error Resume Next skips every failing step,
    ''' including CreateSubKey on LocalMachine without write rights.
    ''' </summary>
    Private Sub _ReginlokalFIle()
        Dim regLocStr As String

        On Error Resume Next

        regLocStr = "Software\GalnoDex\EDA"
        Dim Key As Microsoft.Win32.RegistryKey

        Key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(regLocStr)

        APIFunctions.WritePrivateProfileString("Allgemein", "ArztPraxisname", _ConfigIniItemlesen("ArztPraxisname", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Audioaufnahme", _ConfigIniItemlesen("Audioaufnahme", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Audiocodec", _ConfigIniItemlesen("Audiocodec", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Audiodevice", _ConfigIniItemlesen("Audiodevice", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "AutoImportPfad", _ConfigIniItemlesen("AutoImportPfad", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "AutoImportPfad2", _ConfigIniItemlesen("AutoImportPfad2", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "AutoImportPfad3", _ConfigIniItemlesen("AutoImportPfad3", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "BildanederungOrig", _ConfigIniItemlesen("BildanederungOrig", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "BildinformationAnzeigen", _ConfigIniItemlesen("BildinformationAnzeigen", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "BildTyp", _ConfigIniItemlesen("BildTyp", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Datenpfad", _ConfigIniItemlesen("Datenpfad", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "DEMOgroessemaximieren", _ConfigIniItemlesen("DEMOgroessemaximieren", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Diashow_Sekunden", _ConfigIniItemlesen("Diashow_Sekunden", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "EDAAutoClose", _ConfigIniItemlesen("EDAAutoClose", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "ErsterProgrammstartKonfig", _ConfigIniItemlesen("ErsterProgrammstartKonfig", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Export_aktivieren", _ConfigIniItemlesen("Export_aktivieren", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Export_PAD_aktivieren", _ConfigIniItemlesen("Export_PAD_aktivieren", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "ExportAuswahl", _ConfigIniItemlesen("ExportAuswahl", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "ExportFrage", _ConfigIniItemlesen("ExportFrage", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "ExportFunktion", _ConfigIniItemlesen("ExportFunktion", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "ExportPfad", _ConfigIniItemlesen("ExportPfad", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "ExterneBildbearbeitung", _ConfigIniItemlesen("ExterneBildbearbeitung", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "PAD_Bildordner", _ConfigIniItemlesen("PAD_Bildordner", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "PAD_ExportAuswahl", _ConfigIniItemlesen("PAD_ExportAuswahl", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "PAD_ExportPfad", _ConfigIniItemlesen("PAD_ExportPfad", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "PAD_leerenFrage", _ConfigIniItemlesen("PAD_leerenFrage", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "PatientDataInterface", _ConfigIniItemlesen("PatientDataInterface", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Pos_Main_Height", _ConfigIniItemlesen("Pos_Main_Height", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Pos_Main_Left", _ConfigIniItemlesen("Pos_Main_Left", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Pos_Main_Top", _ConfigIniItemlesen("Pos_Main_Top", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Pos_Main_Width", _ConfigIniItemlesen("Pos_Main_Width", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Programmpfad", _ConfigIniItemlesen("Programmpfad", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "SortBrowserDesc", _ConfigIniItemlesen("SortBrowserDesc", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Sprache", _ConfigIniItemlesen("Sprache", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "ThumbNailAnzeige", _ConfigIniItemlesen("ThumbNailAnzeige", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "ThumbNailTextAnzeige", _ConfigIniItemlesen("ThumbNailTextAnzeige", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "VideoAntiMoirree", _ConfigIniItemlesen("VideoAntiMoirree", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "VideoaufnahmeInterface", _ConfigIniItemlesen("VideoaufnahmeInterface", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "VideoaufnahmeInterface_Verzoegerung", _ConfigIniItemlesen("VideoaufnahmeInterface_Verzoegerung", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "VideoaufnahmeInterfaceFP", _ConfigIniItemlesen("VideoaufnahmeInterfaceFP", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "VideoButtonVerzoegerung", _ConfigIniItemlesen("VideoButtonVerzoegerung", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Videocompression", _ConfigIniItemlesen("Videocompression", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Videogroessemaximieren", _ConfigIniItemlesen("Videogroessemaximieren", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Videogroessemaximieren_Video", _ConfigIniItemlesen("Videogroessemaximieren_Video", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Videoquelle", _ConfigIniItemlesen("Videoquelle", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Videoquelle_Video", _ConfigIniItemlesen("Videoquelle_Video", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "VideoWhiteB", _ConfigIniItemlesen("VideoWhiteB", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)
        APIFunctions.WritePrivateProfileString("Allgemein", "Viewergroessemaximieren", _ConfigIniItemlesen("Viewergroessemaximieren", True), _BELLATIA_Main_Config._LocalSettingsFileEDA)


    End Sub


    ''' <summary>
    ''' Reads one key from the Allgemein section of the settings file while that file exists.
    ''' Otherwise, or with onlyreadregistry, it reads the value from the registry key
    ''' Software\GalnoDex\EDA under LocalMachine. A missing key, file value or registry value gives
    ''' "".
    ''' </summary>
    Public Function _ConfigIniItemlesen(ByVal tmpkey As String, Optional ByVal onlyreadregistry As Boolean = False) As String
        Dim lokString As New System.Text.StringBuilder(254)
        Dim tmpstringresult As String

        On Error Resume Next

        tmpstringresult = ""
        If System.IO.File.Exists(_BELLATIA_Main_Config._LocalSettingsFileEDA) = True And onlyreadregistry = False Then
            lokString = Nothing
            lokString = New System.Text.StringBuilder(254)

            ' The buffer holds 254 characters, so longer values come back shortened. A key missing
            ' from the file gives the default "".
            APIFunctions.GetPrivateProfileString("Allgemein", tmpkey, "", lokString, lokString.Capacity, _BELLATIA_Main_Config._LocalSettingsFileEDA)

            tmpstringresult = lokString.ToString
        Else
            Dim Key As Microsoft.Win32.RegistryKey

            Key = Nothing
            ' The key is opened for writing. If that fails, On Error Resume Next leaves Key as
            ' Nothing and the function returns "". A missing value makes GetValue return Nothing,
            ' and its ToString failure leaves the result "". The three Case branches do the same
            ' thing.
            Key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\GalnoDex\EDA", True)
            If IsNothing(Key) = True Then
                _ConfigIniItemlesen = tmpstringresult
                Exit Function
            End If
            Select Case tmpkey
                Case "Videoquelle"
                    tmpstringresult = Key.GetValue(tmpkey).ToString
                Case "Datenpfad"
                    tmpstringresult = Key.GetValue(tmpkey).ToString
                Case Else
                    tmpstringresult = Key.GetValue(tmpkey).ToString
            End Select
            Key.Close()
        End If


        Return tmpstringresult

    End Function
    ''' <summary>
    ''' Writes one key into the Allgemein section of the settings file. Write errors are ignored,
    ''' and nothing is written to the registry.
    ''' </summary>
    Public Sub _ConfigIniItemschreiben(ByVal tmpkey As String, ByVal tmpvalue As String)

        On Error Resume Next

        APIFunctions.WritePrivateProfileString("Allgemein", tmpkey, tmpvalue, _BELLATIA_Main_Config._LocalSettingsFileEDA)
    End Sub
    ''' <summary>
    ''' Reads a key from the Allgemein section of another ini file given by path. It returns "" if
    ''' that file is missing, without falling back to the registry.
    ''' </summary>
    Public Function _ConfigIniFirstConfigItemlesen(ByVal tmpkey As String, ByVal _FistIniConfigFile As String) As String
        Dim lokString As New System.Text.StringBuilder(254)
        Dim tmpstringresult As String

        On Error Resume Next

        tmpstringresult = ""
        If System.IO.File.Exists(_FistIniConfigFile) = True Then
            lokString = Nothing
            lokString = New System.Text.StringBuilder(254)

            APIFunctions.GetPrivateProfileString("Allgemein", tmpkey, "", lokString, lokString.Capacity, _FistIniConfigFile)

            tmpstringresult = lokString.ToString
        End If

        Return tmpstringresult

    End Function

    ''' <summary>
    ''' Loads the strobe settings into _Strobo. There is no error handling, so an empty or
    ''' non-numeric value, such as a key missing from the file, makes CInt throw to the caller. The
    ''' two autostart values are assigned as read, without conversion.
    ''' </summary>
    Public Sub _Strobo_ini_Laden()
        _Strobo.Strobo_KonfigAutoMan = CInt(_ConfigIniItemlesen("Strobo_KonfigAutoMan"))
        _Strobo.Strobo_KonfigStrom = CInt(_ConfigIniItemlesen("Strobo_KonfigStrom"))

        _Strobo.Strobo_KonfigManFrequenz = CInt(_ConfigIniItemlesen("Strobo_KonfigManFrequenz"))
        _Strobo.Strobo_KonfigModus = CInt(_ConfigIniItemlesen("Strobo_KonfigModus"))
        _Strobo.Strobo_KonfigFreezePos = CInt(_ConfigIniItemlesen("Strobo_KonfigFreezePos"))
        _Strobo.Strobo_KonfigSchaerfe = CInt(_ConfigIniItemlesen("Strobo_KonfigSchaerfe"))
        _Strobo.Strobo_KonfigMinVerz = CInt(_ConfigIniItemlesen("Strobo_KonfigMinVerz"))
        _Strobo.Strobo_KonfigMaxVerz = CInt(_ConfigIniItemlesen("Strobo_KonfigMaxVerz"))
        _Strobo.Strobo_KonfigVerz = CInt(_ConfigIniItemlesen("Strobo_KonfigVerz"))
        _Strobo.Strobo_AutostartLiveBild = _ConfigIniItemlesen("Strobo_AutostartLiveBild")
        _Strobo.Strobo_AutostartVideo = _ConfigIniItemlesen("Strobo_AutostartVideo")


    End Sub

    ''' <summary>
    ''' The strobe controls of WindowsApplication1 also run inside MedicalEDA, and each program has
    ''' its own copy of these modules. A control that finds its copy not yet loaded (no settings
    ''' file located) loads the settings file, the language and the strobe settings itself.
    ''' </summary>
    Public Sub _SettingsLadenFallsLeer()
        ' An empty settings path means _CheckLokalSettingsfile has not run in this program yet. It
        ' must run first because the language and strobe loading read from the settings file it
        ' locates.
        If Len(_BELLATIA_Main_Config._LocalSettingsFileEDA) > 0 Then Exit Sub
        _CheckLokalSettingsfile()
        _Startup_Sprache()
        _Strobo_ini_Laden()
    End Sub

End Module
