Imports System.Net.Mail
Imports log4net
Imports System.IO
Imports System.Diagnostics
Imports Microsoft.VisualBasic.FileIO
Partial Module mdlEDAGLobal
  ''' <summary>
  ''' Builds the settings path as the roaming application-data folder plus Softdent\EDA.ini and
  ''' stores both the folder and the file path in the config. The path gets a trailing backslash
  ''' first, so "C:\Users\x\AppData\Roaming" and the same path ending in "\" both give the same
  ''' result.
  ''' </summary>
  Public Sub _CheckLokalSettingsfile()
    Dim _Search As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    If _Search.Substring(_Search.Length - 1, 1) <> "\" Then
      _Search = _Search + "\"
    End If
    _BELLATIA_Main_Config._LocalSettingsFolder = _Search + "Softdent\"
    _Search = _Search + "Softdent\EDA.ini"
    _BELLATIA_Main_Config._LocalSettingsFileEDA = _Search
    ' An existing file is left as it is. Only a missing file leads to the folder being created and
    ' the file being filled from the registry.
    If System.IO.File.Exists(_BELLATIA_Main_Config._LocalSettingsFileEDA) = True Then
      Exit Sub
    Else
      ' The folder path ends in "\", so FileInfo.Directory is the settings folder itself. Create
      ' also builds any missing parent folders.
      Dim folder As New FileInfo(_BELLATIA_Main_Config._LocalSettingsFolder)
      If folder.Directory.Exists = False Then
        folder.Directory.Create()
      End If
      folder = Nothing
      _ReginlokalFIle()
    End If
  End Sub
  ''' <summary>
  ''' Checks a demo licence for "BASIS" or "VIDEO" and returns True when no demo is active or the
  ''' demo end date is today or later. The art is compared in upper case, so "basis" also matches.
  ''' Any other art returns False. With meldung set, the language text is shown in a message box.
  ''' </summary>
  Public Function _lizenz_demo_check(ByVal art As String, ByVal meldung As Boolean) As Boolean
    Dim _DemoTage As Long = 0
    Dim _strSingleText As String = ""
    Dim _Infotext1 As String = ""
    Dim _Infotext2 As String = ""
    Call Sprache_lesen("EDA_DemoInfo_1")
    _Infotext1 = _BELLATIA_Sprache.Text
    Call Sprache_lesen("EDA_DemoInfo_2")
    _Infotext2 = _BELLATIA_Sprache.Text

    Dim _lizenz_ok As Boolean = False
    ' "BASIS-STATUSBAR" only writes the demo text into the main form's status label when meldung
    ' is set. It never sets _lizenz_ok, so that case always returns False.
    Select Case UCase(art)
      Case "BASIS", "Basis"
        If _BELLATIA_Main_Config.LizenzDemo_check = True Then
          'Demo prüfen
          _DemoTage = DateDiff(DateInterval.Day, Now.Date, CDate(_BELLATIA_Main_Config.LizenzDemo_bis))
          ' DateDiff counts whole days from today to the end date. End tomorrow gives 1, end today
          ' gives 0, and both still count as valid; yesterday gives -1 and means expired. The
          ' literal German text is replaced by the language text from Sprache_lesen, so only the
          ' language text is ever shown. CDate throws on an end date that is not a date.
          If _DemoTage < 0 Then
            _strSingleText = "Demo für Basisversion abeglaufen!"
            _strSingleText = _Infotext2
            _lizenz_ok = False
          Else
            _strSingleText = "Demo für Basisversion noch bis " & _BELLATIA_Main_Config.LizenzDemo_bis & " (" & _DemoTage & " Tage)"
            _strSingleText = _Infotext1 & _BELLATIA_Main_Config.LizenzDemo_bis
            _lizenz_ok = True
          End If
          If meldung = True Then
            MsgBox(_strSingleText, MsgBoxStyle.Critical, "Demo")
          End If
        Else
          _lizenz_ok = True
        End If
      Case "BASIS-STATUSBAR"
        If _BELLATIA_Main_Config.LizenzDemo_check = True Then
          'Demo prüfen
          _DemoTage = DateDiff(DateInterval.Day, Now.Date, CDate(_BELLATIA_Main_Config.LizenzDemo_bis))
          If _DemoTage < 0 Then
            _strSingleText = _Infotext2
          Else
            _strSingleText = _Infotext1 & _BELLATIA_Main_Config.LizenzDemo_bis
          End If
          If meldung = True Then
            My.Forms.frmMain._Lizenz.Text = _strSingleText
          End If
        End If
      Case "VIDEO"
        If _BELLATIA_Main_Config.LizenzVideo_Demo_check = True Then
          'Demo prüfen
          _DemoTage = DateDiff(DateInterval.Day, Now.Date, CDate(_BELLATIA_Main_Config.LizenzVideo_Demo_bis))
          If _DemoTage < 0 Then
            _strSingleText = "Demo für Videocapture abeglaufen!"
            _strSingleText = _Infotext2
            _lizenz_ok = False
          Else
            _strSingleText = "Demo für Videocapture noch bis " & _BELLATIA_Main_Config.LizenzVideo_Demo_bis & " (" & _DemoTage & " Tage)"
            _strSingleText = _Infotext1 & _BELLATIA_Main_Config.LizenzVideo_Demo_bis
            _lizenz_ok = True
          End If
          If meldung = True Then
            MsgBox(_strSingleText, MsgBoxStyle.Critical, "Demo")
          End If
        Else
          _lizenz_ok = True
        End If
    End Select
    Return _lizenz_ok
  End Function
  ''' <summary>
  ''' Checks the serial number separately for the base licence and the video licence by comparing a
  ''' checksum with the stored LizenzBasis and LizenzVideo values. _Lizenz keeps the serial read at
  ''' entry, so the video check below still uses it even if the base check resets the config serial
  ''' to 0.
  ''' </summary>
  Public Sub lizenzcheck()
    Dim _Lizenz As Long = _BELLATIA_Main_Config.LizenzSerNr
    Dim _Swap As Long = 0
    Dim x As Integer
    Dim _Ergebnis As Long
    Dim _Basis As Long
    Dim shop As Long = 0

    shop = _Lizenz_Versions_check(_Lizenz)

    _Basis = 8001

    _Ergebnis = _BELLATIA_Main_Config.LizenzBasis
    _Swap = 0
    ' Sums the decimal digits of the serial, multiplies by the module number and by 13, then takes
    ' the result mod 345. For serial 1234: the digits give 10, then 80010, then 1040130, and mod
    ' 345 gives 300. The shop value from _Lizenz_Versions_check is added only for interfaces other
    ' than SoftDent.
    For x = 1 To Len(_Lizenz.ToString())
      _Swap = _Swap + CDbl(Mid(_Lizenz, x, 1))
    Next
    _Swap = _Swap * _Basis
    _Swap = _Swap * 13
    _Swap = _Swap Mod 345
    If _BELLATIA_Main_Config.PatientDataInterface <> "SoftDent" Then
      _Swap = _Swap + shop
    End If
    ' A base mismatch clears the base flag. When no demo is running either, the serial is set to 0
    ' and a demo is activated.
    If _Swap <> _Ergebnis Then
      _BELLATIA_Main_Config.LizenzBasis_check = False
      If _BELLATIA_Main_Config.LizenzDemo_check = False Then
        _BELLATIA_Main_Config.LizenzSerNr = 0
        Call _Lizenz_Demo_aktivieren()
      End If
    Else
      _BELLATIA_Main_Config.LizenzBasis_check = True
    End If

    ' Same checksum with module number 8003. A video mismatch only clears the video flag and has
    ' no further effect.
    _Basis = 8003
    _Ergebnis = _BELLATIA_Main_Config.LizenzVideo
    _Swap = 0
    For x = 1 To Len(_Lizenz.ToString())
      _Swap = _Swap + CInt(Mid(_Lizenz, x, 1))
    Next
    _Swap = _Swap * _Basis
    _Swap = _Swap * 13
    _Swap = _Swap Mod 345
    If _BELLATIA_Main_Config.PatientDataInterface <> "SoftDent" Then
      _Swap = _Swap + shop
    End If
    If _Swap <> _Ergebnis Then
      _BELLATIA_Main_Config.LizenzVideo_check = False
    Else
      _BELLATIA_Main_Config.LizenzVideo_check = True
    End If


  End Sub
  ''' <summary>
  ''' Maps a menu number or a menu button name to a two-digit subfolder name. A non-empty button
  ''' name takes precedence over Art. Art outside 1–11 and any unknown button name (buttons go only
  ''' up to btn_Menu_10) give "01".
  ''' </summary>
  Public Function _GetSubDir(ByVal Art As Integer, ByVal BtnName As String) As String
    Dim _SubDir As String = "01"
    If BtnName = "" Then
      Select Case Art
        Case 1
          _SubDir = "01"
        Case 2
          _SubDir = "02"
        Case 3
          _SubDir = "03"
        Case 4
          _SubDir = "04"
        Case 5
          _SubDir = "05"
        Case 6
          _SubDir = "06"
        Case 7
          _SubDir = "07"
        Case 8
          _SubDir = "08"
        Case 9
          _SubDir = "09"
        Case 10
          _SubDir = "10"
        Case 11
          _SubDir = "11"
      End Select
    Else
      Select Case BtnName
        Case "btn_Menu_1"
          _SubDir = "01"
        Case "btn_Menu_2"
          _SubDir = "02"
        Case "btn_Menu_3"
          _SubDir = "03"
        Case "btn_Menu_4"
          _SubDir = "04"
        Case "btn_Menu_5"
          _SubDir = "05"
        Case "btn_Menu_6"
          _SubDir = "06"
        Case "btn_Menu_7"
          _SubDir = "07"
        Case "btn_Menu_8"
          _SubDir = "08"
        Case "btn_Menu_9"
          _SubDir = "09"
        Case "btn_Menu_10"
          _SubDir = "10"
      End Select
    End If
    Return _SubDir
  End Function
  ''' <summary>
  ''' Builds and creates the patient image folders from the stored Datenpfad as
  ''' Datenpfad\Behandler\patient\subfolder\. Datenpfad_aktuell is the folder for the chosen menu
  ''' number. A DemoIndex above 0 fills the separate _DEMO fields instead and leaves Datenpfad
  ''' without the practitioner and patient parts.
  ''' </summary>
  Public Sub _PfadeSetzen(ByVal Art As Integer, Optional ByVal DemoIndex As Integer = 0)
    Dim _SubDir As String
    Dim _Pat_Nummer As String = ""
    Dim _Datenpfad As FileInfo
    _SubDir = _GetSubDir(Art, "")
    _Pat_Nummer = ""
    _BELLATIA_Main_Config.Datenpfad = ""
    ' Datenpfad is reloaded from the settings on every call. The value left from an earlier call
    ' already has the practitioner and patient parts appended and must not be reused.
    _BELLATIA_Main_Config.Datenpfad = _ConfigIniItemlesen("Datenpfad", False)
    If Mid(_BELLATIA_Main_Config.Datenpfad, Len(_BELLATIA_Main_Config.Datenpfad), 1) <> "\" Then
      _BELLATIA_Main_Config.Datenpfad = _BELLATIA_Main_Config.Datenpfad & "\"
    End If
    _Pat_Nummer = ""
    _Pat_Nummer = _BELLATIA_Main_Config.PatientData_PNUM
    ' Left-pads the patient number with zeros to six characters: "123" becomes "000123". Longer
    ' numbers stay unchanged.
    While Len(_Pat_Nummer) < 6
      _Pat_Nummer = "0" & _Pat_Nummer
    End While

    ' For demos the folder is "SAM" plus the padded index, for example DemoIndex 5 gives
    ' SAM000005. The subfolder is always 01. The demo patient number is stored as the negative
    ' index (-5), which the demo queries use.
    If DemoIndex > 0 Then
      _Pat_Nummer = ""
      _Pat_Nummer = DemoIndex
      While Len(_Pat_Nummer) < 6
        _Pat_Nummer = "0" & _Pat_Nummer
      End While
      _SubDir = "01"
      _Pat_Nummer = "SAM" & _Pat_Nummer
      _BELLATIA_Main_Config._DEMODatenpfad = _BELLATIA_Main_Config.Datenpfad
      _BELLATIA_Main_Config._DEMODatenpfad_bilder = _BELLATIA_Main_Config.Datenpfad
      _BELLATIA_Main_Config._DEMOBehandler = _BELLATIA_Main_Config.Behandler
      _BELLATIA_Main_Config._DEMODatenpfad = _BELLATIA_Main_Config._DEMODatenpfad & _BELLATIA_Main_Config._DEMOBehandler & "\" & _Pat_Nummer & "\"
      _BELLATIA_Main_Config._DEMODatenpfad_aktuell = _BELLATIA_Main_Config._DEMODatenpfad & _SubDir & "\"
      _BELLATIA_Main_Config._DEMOPatientData_PAT_NUMMER = 0 - DemoIndex
      _BELLATIA_Main_Config._DEMOSortBrowserDesc = _BELLATIA_Main_Config.SortBrowserDesc
      Try
        ' Both paths end in "\", so FileInfo.Directory is the folder itself. Creating the patient
        ' folder and then the subfolder makes sure both exist. A failure is only shown in a
        ' message box.
        _Datenpfad = New FileInfo(_BELLATIA_Main_Config._DEMODatenpfad)
        If _Datenpfad.Directory.Exists = False Then
          _Datenpfad.Directory.Create()
        End If
        _Datenpfad = New FileInfo(_BELLATIA_Main_Config._DEMODatenpfad_aktuell)
        If _Datenpfad.Directory.Exists = False Then
          _Datenpfad.Directory.Create()
        End If
      Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.OkOnly, "PfadeSetzen")
      End Try
    Else
      _BELLATIA_Main_Config.Datenpfad = _BELLATIA_Main_Config.Datenpfad & _BELLATIA_Main_Config.Behandler & "\" & _Pat_Nummer & "\"
      _BELLATIA_Main_Config.Datenpfad_aktuell = _BELLATIA_Main_Config.Datenpfad & _SubDir & "\"
      Try
        _Datenpfad = New FileInfo(_BELLATIA_Main_Config.Datenpfad)
        If _Datenpfad.Directory.Exists = False Then
          _Datenpfad.Directory.Create()
        End If
        _Datenpfad = New FileInfo(_BELLATIA_Main_Config.Datenpfad_aktuell)
        If _Datenpfad.Directory.Exists = False Then
          _Datenpfad.Directory.Create()
        End If
      Catch ex As Exception
        MsgBox(ex.Message, MsgBoxStyle.OkOnly, "PfadeSetzen")
      End Try
    End If
  End Sub
  ''' <summary>
  ''' Deletes the text rows of one file for the current real patient. Quotes in the file name are
  ''' doubled, so O'Neil.jpg becomes O''Neil.jpg. There is no DB_Open here, because DB_Command opens
  ''' the database itself while the open flag is False. The result is always "".
  ''' </summary>
  Public Function _pic_infos_delete(Filenam As String) As String
    Dim _Result As String = ""
    Dim _SQL As String
    _SQL = "delete from t_texte where pat_nummer = "
    _SQL = _SQL & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
    _SQL = _SQL & " and Filenamen = '" & Replace(Filenam, "'", "''") & "'"
    Call DB_Command(_SQL, "D", Nothing)
    Return _Result
  End Function
  ''' <summary>
  ''' Reads file name and group for the current patient into _Datatable. In the DEMO folder the
  ''' negative demo patient number is used. Fill adds the rows to any rows the table already holds.
  ''' </summary>
  Public Function _pic_infos_lesen_GRUPPE(gruppe As String, ByRef _Datatable As System.Data.DataTable) As String
    Dim _Result As String = ""
    Dim _SQL As String
    _SQL = "Select Filenamen, gruppe from t_texte where pat_nummer = "
    If _BELLATIA_Main_Config.Aktueller_Ordner = "DEMO" Then
      _SQL = _SQL & _BELLATIA_Main_Config._DEMOPatientData_PAT_NUMMER
    Else
      _SQL = _SQL & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
    End If
    _SQL = _SQL & " and gruppe = '" & Replace(gruppe, "'", "''") & "'"
    Call DB_Open()
    Call DB_Command(_SQL, "S", _Datatable)
    Return _Result
  End Function
  ''' <summary>
  ''' Lists one group across all patients. The LEFT JOIN keeps text rows that have no matching
  ''' patient, with empty name columns. The condition PfadFile &lt;&gt; '' also drops rows whose
  ''' PfadFile is NULL.
  ''' </summary>
  Public Function _pic_infos_lesen_GRUPPE_Global(gruppe As String, ByRef _Datatable As System.Data.DataTable) As String
    Dim _Result As String = ""
    Dim _SQL As String
    _SQL = "SELECT T_Texte.pat_nummer, T_Texte.Filenamen, patient.nachName, patient.vorName, T_Texte.Kurzinfo, T_Texte.Gruppe, T_Texte.PfadFile, patient.patNummer, patient.titel"
    _SQL = _SQL & " FROM T_Texte LEFT JOIN patient ON T_Texte.pat_nummer = patient.Nummer"
    _SQL = _SQL & " where gruppe = '" & Replace(gruppe, "'", "''") & "' and PfadFile <> ''"
    _SQL = _SQL & " order by patient.nachName, patient.vorName"
    Call DB_Open()
    Call DB_Command(_SQL, "S", _Datatable)
    Return _Result
  End Function
  ''' <summary>
  ''' Looks up the internal patient number for the patient number in PATMove_PNUM. That value is
  ''' inserted unquoted, so it must be numeric text. _When is always empty. A failing query or
  ''' conversion leaves PATMove_NUMMER unchanged, because errors are swallowed.
  ''' </summary>
  Public Sub _Patient_Daten_move_laden()
    Dim _SQL As String = ""
    Dim _When As String = ""
    Dim _OrderBy As String = ""
    Dim _Datatable As New System.Data.DataTable

    _SQL = "Select nummer, Patnummer, Nachname, Vorname, patgeburtsdatum, titel, patgeschlecht, patversicherungsnr, strasse, postleitzahl, ort, staat, pattelefon, pattelefon1, patemail, patmobiltel, patfax, verw_patpict from patient where "
    _SQL = _SQL & "  patnummer = " & _BELLATIA_Main_Config.PatientData_PATMove_PNUM
    _SQL = _SQL & _When
    Call DB_Open()
    Call DB_Command(_SQL, "S", _Datatable)
    Try
      _BELLATIA_Main_Config.PatientData_PATMove_NUMMER = GetFieldValue("nummer", _Datatable)
    Catch ex As Exception
    End Try
  End Sub
  ''' <summary>
  ''' Returns the upper-case extension without its dot after ThumNailExtentfernen: "bild.jpg" gives
  ''' "JPG", and a name without an extension gives "".
  ''' </summary>
  Public Function _find_ext(_FName As String) As String
    Dim _Result As String
    Dim _ext As String = ""
    Dim testinfo As FileInfo
    testinfo = New FileInfo(ThumNailExtentfernen(_FName))
    _ext = UCase(testinfo.Extension.Trim("."c))
    _Result = ""
    _Result = _ext
    Return _Result
  End Function
  ''' <summary>
  ''' Tries to open the file with FileShare.None. Only an IOException such as a sharing violation
  ''' counts as open. A missing file or any other error, for example missing access rights, returns
  ''' False.
  ''' </summary>
  Public Function IsDateiGeöffnet(dateiPfad As String) As Boolean
    If Not File.Exists(dateiPfad) Then
      Return False
    End If
    Try
      Dim stream As FileStream = File.Open(dateiPfad, FileMode.Open, FileAccess.Read, FileShare.None)
      stream.Close()
      Return False
    Catch ex As IOException
      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function
  ''' <summary>
  ''' Deletes every text row of the current real patient. The demo patient number is not used here.
  ''' </summary>
  Public Function _pic_infos_delete_Patient() As String
    Dim _Result As String = ""
    Dim _SQL As String
    _SQL = "delete from t_texte where pat_nummer = "
    _SQL = _SQL & _BELLATIA_Main_Config.PatientData_PAT_NUMMER
    Call DB_Open()
    Call DB_Command(_SQL, "D", Nothing)
    Return _Result
  End Function
  ''' <summary>
  ''' Starts EDAVDDSReg.exe from the given folder with /AUTO. The function sets no return value.
  ''' Process.Start returns without waiting for the program to finish.
  ''' </summary>
  Public Function VDDSREGCHeck(_path As String)
    ' Make an instance of the ProcessStartInfo Class
    Dim VDDSCheckStartInfo As New ProcessStartInfo
    VDDSCheckStartInfo.FileName = Path.Combine(_path, "EDAVDDSReg.exe")
    VDDSCheckStartInfo.Arguments = "/AUTO"
    ' From major version 6 on, the "runas" verb asks Windows to start the program with elevated
    ' rights. The minor-version test is always true.
    If System.Environment.OSVersion.Version.Major >= 6 Then   ' Windows Vista or higher
      If System.Environment.OSVersion.Version.Minor >= 0 Then
        VDDSCheckStartInfo.Verb = "runas"                         ' indicates to elevate privileges
      End If
    End If
    ' Start the process with the info we specified.
    Process.Start(VDDSCheckStartInfo)
  End Function
  Public Function CheckUpdate() As String
    Dim _VersionFile = _BELLATIA_Main_Config.Datenbankpfad & "Update\Version.txt"
    Dim _FI As FileInfo
    _FI = New FileInfo(_VersionFile)
    Dim _ResultVersion As String = ""
    Dim _AktVersion As String = ""
    Dim _Result As String = ""
    If _FI.Directory.Exists = False Then
      _Result = "NoDir"
    Else
      If _FI.Exists = False Then
        _Result = "NoFile"
      Else
        Try
          _FI = Nothing
          Dim _datein() As String
          _datein = System.IO.File.ReadAllLines(_VersionFile)
          _ResultVersion = _datein(0)
          _ResultVersion = _ResultVersion.Trim()
          _AktVersion = Application.ProductVersion
          _AktVersion = _AktVersion.Trim()
          If New Version(_AktVersion).CompareTo(New Version(_ResultVersion)) < 0 Then
            _Result = "Update starten"
          Else
            _Result = "Update NICHT ausführen"
          End If
        Catch ex As Exception
          _Result = "Error"
        End Try
      End If
    End If
    Return _Result
  End Function
  ''' <summary>
  ''' Launches Setup.exe from Update\Setup under Datenbankpfad and returns at once. A missing file
  ''' makes Process.Start throw to the caller.
  ''' </summary>
  Public Sub StartUpdate()
    Dim _ResultSetup = _BELLATIA_Main_Config.Datenbankpfad & "Update\Setup\Setup.exe"
    Dim p As New Process
    With p
      System.Diagnostics.Process.Start(_ResultSetup)
    End With
  End Sub
End Module
