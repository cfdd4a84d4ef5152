Imports System.IO

Partial Module mdlEDAGLobal

    ''' <summary>
    ''' Scans info.set in the startup folder as XML and returns the text of the matching element,
    ''' but only for the names AppName and InitDataPath; any other name yields "". When several
    ''' elements match, the last one read wins. With On Error Resume Next, a missing or malformed
    ''' file does not raise, and mString keeps whatever it held, starting from "".
    ''' </summary>
    Public Function EDACFG_lesen(ByVal Eintrag As String) As String
        Dim strInfoFile As String
        Dim mString As String
        Dim xmlreader As Xml.XmlTextReader

        On Error Resume Next

        mString = ""
        strInfoFile = Application.StartupPath & "\info.set"

        xmlreader = New Xml.XmlTextReader(strInfoFile)
        xmlreader.WhitespaceHandling = Xml.WhitespaceHandling.None
        Do While xmlreader.Read()
            If xmlreader.NodeType() = Xml.XmlNodeType.Element Then
                If Eintrag = xmlreader.Name Then
                    Select Case xmlreader.Name
                        Case "AppName"
                            mString = xmlreader.ReadString
                        Case "InitDataPath"
                            mString = xmlreader.ReadString
                    End Select
                End If
            End If
        Loop

        xmlreader.Close()
        Return mString

    End Function
    ''' <summary>
    ''' Decides whether a demo period still allows use. The result is False unless a branch sets it.
    ''' For "BASIS" and "VIDEO", True means either no demo is active or the demo end date is today
    ''' or later. Any other art value returns False.
    ''' </summary>
    Public Function _lizenz_demo_check(ByVal art As String, ByVal meldung As Boolean) As Boolean
        Dim lokstring1 As String
        Dim lokstring2 As String
        Dim Resultdays As Long = 0
        Dim tmpstring As String = ""

        ' _BELLATIA_Sprache.Text holds only the result of the latest Sprache_lesen call, so each
        ' text is copied out before the next lookup.
        Sprache_lesen("EDA_DemoInfo_1")
        lokstring1 = _BELLATIA_Sprache.Text
        Sprache_lesen("EDA_DemoInfo_2")
        lokstring2 = _BELLATIA_Sprache.Text

        _lizenz_demo_check = False

        ' Because art is upper-cased first, any casing of "basis" reaches the first branch.
        Select Case UCase(art)
            Case "BASIS", "Basis"
                If _BELLATIA_Main_Config.LizenzDemo_check = True Then
                    ' DateDiff counts whole days from today to the stored end date. An end date of
                    ' tomorrow gives 1 (valid), today gives 0 (still valid), and yesterday gives
                    ' -1 (expired).
                    Resultdays = DateDiff(DateInterval.Day, Now.Date, CDate(_BELLATIA_Main_Config.LizenzDemo_bis))
                    If Resultdays < 0 Then
                        ' The German literal is replaced at once by the language text on the next
                        ' line, so only the localised text is ever shown.
                        tmpstring = "Demo für Basisversion abeglaufen!"
                        tmpstring = lokstring2
                        _lizenz_demo_check = False
                    Else
                        tmpstring = "Demo für Basisversion noch bis " & _BELLATIA_Main_Config.LizenzDemo_bis & " (" & Resultdays & " Tage)"
                        ' The message is the language text followed by the end date; the day count
                        ' is not shown.
                        tmpstring = lokstring1 & _BELLATIA_Main_Config.LizenzDemo_bis
                        _lizenz_demo_check = True
                    End If
                    ' With meldung set, the box appears for both a running demo and an expired
                    ' one.
                    If meldung = True Then MsgBox(tmpstring, MsgBoxStyle.Critical, "Demo")
                Else
                    ' With no demo active this check passes; it does not look at
                    ' LizenzBasis_check.
                    _lizenz_demo_check = True
                End If
            ' Only updates the status-bar label, and only when meldung is True. The function still
            ' returns False on this path in every case.
            Case "BASIS-STATUSBAR"
                If _BELLATIA_Main_Config.LizenzDemo_check = True Then
                    Resultdays = DateDiff(DateInterval.Day, Now.Date, CDate(_BELLATIA_Main_Config.LizenzDemo_bis))
                    If Resultdays < 0 Then
                        tmpstring = lokstring2
                    Else
                        tmpstring = lokstring1 & _BELLATIA_Main_Config.LizenzDemo_bis
                    End If
                    If meldung = True Then frmMain._Lizenz.Text = tmpstring
                End If
            ' Same scheme as the base branch, but using the video demo flag and end date.
            Case "VIDEO"
                If _BELLATIA_Main_Config.LizenzVideo_Demo_check = True Then
                    Resultdays = DateDiff(DateInterval.Day, Now.Date, CDate(_BELLATIA_Main_Config.LizenzVideo_Demo_bis))
                    If Resultdays < 0 Then
                        tmpstring = "Demo für Videocapture abeglaufen!"
                        tmpstring = lokstring2
                        _lizenz_demo_check = False
                    Else
                        tmpstring = "Demo für Videocapture noch bis " & _BELLATIA_Main_Config.LizenzVideo_Demo_bis & " (" & Resultdays & " Tage)"
                        tmpstring = lokstring1 & _BELLATIA_Main_Config.LizenzVideo_Demo_bis
                        _lizenz_demo_check = True
                    End If
                    If meldung = True Then MsgBox(tmpstring, MsgBoxStyle.Critical, "Demo")
                Else
                    _lizenz_demo_check = True
                End If
        End Select


    End Function

    ''' <summary>
    ''' Loads license fields from three queries into _BELLATIA_Main_Config, then calls lizenzcheck,
    ''' which reads LizenzSerNr, LizenzBasis, LizenzVideo and LizenzDemo_check. Those fields must be
    ''' filled before that call. With On Error Resume Next, a failed query or conversion leaves the
    ''' affected field at its previous value and processing continues.
    ''' </summary>
    Public Sub _Lizenz_laden()
        Dim lokTSQL As String = ""
        Dim lokdata As DataTable

        On Error Resume Next

        lokdata = New DataTable
        lokTSQL = "Select * from lizenz"
        DB_Command(lokTSQL, "S", lokdata)
        _BELLATIA_Main_Config.LizenzText = GetFieldValue("Lizenz", lokdata)
        _BELLATIA_Main_Config.LizenzSerNr = GetFieldValue("SerNr", lokdata)
        _BELLATIA_Main_Config.LizenzKey = GetFieldValue("Lizenzgeber", lokdata)
        ' A licensor text containing one fixed word, matched regardless of case, is cleared.
        If InStr(_BELLATIA_Main_Config.LizenzKey.ToUpper, "GALNODEX") <> 0 Then _BELLATIA_Main_Config.LizenzKey = ""
        lokdata.Dispose()

        lokdata = New DataTable
        ' The row for module 8001 supplies the base license value and the base demo settings.
        lokTSQL = "Select * from v_modul where ModulNr = 8001"
        DB_Command(lokTSQL, "S", lokdata)
        _BELLATIA_Main_Config.LizenzBasis = CLng(GetFieldValue("Lizenz", lokdata))
        ' The check flags are reset here; only lizenzcheck sets them to True.
        _BELLATIA_Main_Config.LizenzBasis_check = False
        _BELLATIA_Main_Config.LizenzDemo_bis = GetFieldValue("Demo_bis", lokdata)
        ' Re-formats the end date with the short-date style before _lizenz_demo_check parses it
        ' with CDate.
        _BELLATIA_Main_Config.LizenzDemo_bis = Format(_BELLATIA_Main_Config.LizenzDemo_bis, "Short Date")
        _BELLATIA_Main_Config.LizenzDemo_check = CBool(GetFieldValue("Demo_Aktiv", lokdata))
        lokdata.Dispose()

        lokdata = New DataTable
        ' The row for module 8003 supplies the video license value, codec parameter and video demo
        ' settings.
        lokTSQL = "Select * from v_modul where ModulNr = 8003"
        DB_Command(lokTSQL, "S", lokdata)
        _BELLATIA_Main_Config.LizenzVideo = CLng(GetFieldValue("Lizenz", lokdata))
        _BELLATIA_Main_Config.LizenzVideoCodec = CStr(GetFieldValue("Parameter", lokdata))
        _BELLATIA_Main_Config.LizenzVideo_check = False
        _BELLATIA_Main_Config.LizenzVideo_Demo_check = CBool(GetFieldValue("Demo_Aktiv", lokdata))
        _BELLATIA_Main_Config.LizenzVideo_Demo_bis = GetFieldValue("Demo_bis", lokdata)
        _BELLATIA_Main_Config.LizenzVideo_Demo_bis = Format(_BELLATIA_Main_Config.LizenzVideo_Demo_bis, "Short Date")
        lokdata.Dispose()

        lizenzcheck()
    End Sub

    ''' <summary>
    ''' For modules 8001 and 8003, derives an expected number from the serial number and compares it
    ''' with the stored license value. The number is the sum of the serial's decimal digits, times
    ''' the module number, times 13, mod 345, plus a version factor. For example, serial 123 gives
    ''' digit sum 6, then 6 × 8001 = 48006, × 13 = 624078, mod 345 = 318. With version 3.1 and
    ''' serial 123 the factor is 31 × 23 = 713, so the expected value is 1031.
    ''' </summary>
    Public Sub lizenzcheck()
        Dim i As Integer
        Dim _LokNummer As Long
        Dim _SerNumModul As Long
        Dim _LokResult As Long
        Dim _SerNumLizenzResult As Long
        Dim _LokSerNummer As Long
        Dim _LokVersionCheck As Long
        Dim _LokADDVersionCheck As Long = 0

        _LokVersionCheck = 0
        _LokADDVersionCheck = 0
        _LokResult = 0
        _LokVersionCheck = 0
        _LokSerNummer = _BELLATIA_Main_Config.LizenzSerNr

        ' The version factor is computed once and added for both modules.
        _LokVersionCheck = _Lizenz_Versions_check(_LokSerNummer)

        _SerNumModul = 8001
        _SerNumLizenzResult = _BELLATIA_Main_Config.LizenzBasis
        _LokNummer = 0
        ' Mid on the Long converts it to a string, and each single-digit result is added as a
        ' number.
        For i = 1 To Len(_LokSerNummer.ToString)
            _LokNummer = _LokNummer + Mid(_LokSerNummer, i, 1)
        Next

        _LokNummer = _LokNummer * _SerNumModul
        _LokNummer = _LokNummer * 13
        _LokNummer = _LokNummer Mod 345

        ' For one fixed PatientDataInterface value, the version factor is not added, so the
        ' expected number is just the mod-345 result in the range 0 to 344.
        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then

        Else
            _LokNummer = _LokNummer + _LokVersionCheck
        End If

        ' On a mismatch with no active demo, the serial is set to 0 so that
        ' _Lizenz_Demo_aktivieren, which requires serial 0 and no active demo, will start a demo
        ' period.
        If _LokNummer <> _SerNumLizenzResult Then
            _BELLATIA_Main_Config.LizenzBasis_check = False
            If _BELLATIA_Main_Config.LizenzDemo_check = False Then
                _BELLATIA_Main_Config.LizenzSerNr = 0
                _Lizenz_Demo_aktivieren()
            End If
        Else
            _BELLATIA_Main_Config.LizenzBasis_check = True
        End If

        _SerNumModul = 8003
        _SerNumLizenzResult = _BELLATIA_Main_Config.LizenzVideo
        _LokNummer = 0
        For i = 1 To Len(_LokSerNummer.ToString)
            _LokNummer = _LokNummer + CInt(Mid(_LokSerNummer, i, 1))
        Next

        _LokNummer = _LokNummer * _SerNumModul
        _LokNummer = _LokNummer * 13
        _LokNummer = _LokNummer Mod 345

        If _BELLATIA_Main_Config.PatientDataInterface = "SoftDent" Then

        Else
            _LokNummer = _LokNummer + _LokVersionCheck
        End If


        ' A video mismatch only clears the video flag; unlike the base module, there is no demo
        ' fallback here.
        If _LokNummer <> _SerNumLizenzResult Then
            _BELLATIA_Main_Config.LizenzVideo_check = False
        Else
            _BELLATIA_Main_Config.LizenzVideo_check = True
        End If

    End Sub
    ''' <summary>
    ''' Starts a one-month demo only when the serial is 0 and no demo is active. It marks modules
    ''' 8001 to 8005 active in v_modul from today, with an end date one month later, and then shows
    ''' the end date. Adding a month to the 31st yields the last day of a shorter month.
    ''' </summary>
    Public Sub _Lizenz_Demo_aktivieren()
        Dim lokTSQL As String
        Dim bis_str As String
        Dim von_str As String
        Dim lokText As String = ""

        On Error Resume Next

        If _BELLATIA_Main_Config.LizenzSerNr = 0 And _BELLATIA_Main_Config.LizenzDemo_check = False Then
            bis_str = Format(DateAdd(DateInterval.Month, 1, Now), "Short Date")
            von_str = Format(Now, "Short Date")

            ' Both dates are embedded as short-date strings in the current culture, so the
            ' database must accept that format.
            lokTSQL = "Update v_modul set aktiv = 1, aktiv_datum = '" & von_str & "',  Demo_aktiv = 1, Demo_bis ='" & bis_str & "' where Modulnr= 8001"
            DB_Command(lokTSQL, "U")

            lokTSQL = "Update v_modul set aktiv = 1, aktiv_datum = '" & von_str & "',  Demo_aktiv = 1, Demo_bis ='" & bis_str & "' where Modulnr= 8002"
            Sprache_lesen("EDA_DemoInfo_1")

            DB_Command(lokTSQL, "U")
            lokTSQL = "Update v_modul set aktiv = 1, aktiv_datum = '" & von_str & "',  Demo_aktiv = 1, Demo_bis ='" & bis_str & "' where Modulnr= 8003"
            DB_Command(lokTSQL, "U")
            lokTSQL = "Update v_modul set aktiv = 1, aktiv_datum = '" & von_str & "',  Demo_aktiv = 1, Demo_bis ='" & bis_str & "' where Modulnr= 8004"
            DB_Command(lokTSQL, "U")
            lokTSQL = "Update v_modul set aktiv = 1, aktiv_datum = '" & von_str & "',  Demo_aktiv = 1, Demo_bis ='" & bis_str & "' where Modulnr= 8005"
            DB_Command(lokTSQL, "U")
            Sprache_lesen("EDA_DemoInfo_1")
            lokText = _BELLATIA_Sprache.Text
            MsgBox(lokText & " " & bis_str, MsgBoxStyle.OkOnly, "Demo")

        End If
    End Sub

    Public Function _Lizenz_Versions_check(ByVal tmplizsernr As Long) As Long
        Dim i As Integer
        On Error Resume Next

        Dim _Lizver As Long = 0
        Dim Lokversion As String = ""
        Dim lokstr As String
        Dim lokponumcount As Integer = 0
        Dim lokresult As Long
        Dim _SerNumii As String

        lokstr = ""
        lokresult = 0
        _SerNumii = ""

        Lokversion = Application.ProductVersion

        For i = 1 To Len(Lokversion)
            If Mid(Lokversion, i, 1) = "." Then
                lokponumcount += 1
            Else
                If lokponumcount < 2 Then lokstr = lokstr & Mid(Lokversion, i, 1)
            End If
        Next
        _SerNumii = tmplizsernr.ToString
        _SerNumii = Microsoft.VisualBasic.Right(_SerNumii, 2)
        lokresult = 0
        lokresult = CDbl(lokstr) * _SerNumii

        _Lizver = lokresult

        Return _Lizver

    End Function

    Public Function _GetApplicationVersion() As String
        Dim i As Integer
        On Error Resume Next

        Dim _Result As String = ""
        Dim Lokversion As String = ""
        Dim lokstr As String = ""
        Dim lokponumcount As Integer = 0

        Lokversion = Application.ProductVersion

        For i = 1 To Len(Lokversion)
            If Mid(Lokversion, i, 1) = "." Then
                lokponumcount += 1
            Else
                If lokponumcount < 2 Then lokstr = lokstr & Mid(Lokversion, i, 1)
            End If
        Next
        _Result = lokstr

        Return _Result

    End Function
    ''' <summary>
    ''' Maps Art 1 to 11, or a button name btn_Menu_1 to btn_Menu_10, to a two-digit folder name. A
    ''' non-empty BtnName wins over Art, and any unmatched value gives "01".
    ''' </summary>
    Public Function _GetSubDir(ByVal Art As Integer, ByVal BtnName As String) As String
        Dim tmpsubdir As String = "01"

        If BtnName = "" Then
            Select Case Art
                Case 1
                    tmpsubdir = "01"
                Case 2
                    tmpsubdir = "02"
                Case 3
                    tmpsubdir = "03"
                Case 4
                    tmpsubdir = "04"
                Case 5
                    tmpsubdir = "05"
                Case 6
                    tmpsubdir = "06"
                Case 7
                    tmpsubdir = "07"
                Case 8
                    tmpsubdir = "08"
                Case 9
                    tmpsubdir = "09"
                Case 10
                    tmpsubdir = "10"
                Case 11
                    tmpsubdir = "11"
            End Select
        Else
            Select Case BtnName
                Case "btn_Menu_1"
                    tmpsubdir = "01"
                Case "btn_Menu_2"
                    tmpsubdir = "02"
                Case "btn_Menu_3"
                    tmpsubdir = "03"
                Case "btn_Menu_4"
                    tmpsubdir = "04"
                Case "btn_Menu_5"
                    tmpsubdir = "05"
                Case "btn_Menu_6"
                    tmpsubdir = "06"
                Case "btn_Menu_7"
                    tmpsubdir = "07"
                Case "btn_Menu_8"
                    tmpsubdir = "08"
                Case "btn_Menu_9"
                    tmpsubdir = "09"
                Case "btn_Menu_10"
                    tmpsubdir = "10"
            End Select
        End If

        Return tmpsubdir
    End Function
    ''' <summary>
    ''' Builds the patient data paths as base path, then Behandler, then the six-digit patient
    ''' number, then the subfolder for Art, for example "...\000042\03\" for patient 42 and Art 3.
    ''' The needed folders are created. A DemoIndex above 0 also builds separate demo paths. Callers
    ''' must have set Behandler and PatientData_PNUM first.
    ''' </summary>
    Public Sub _PfadeSetzen(ByVal Art As Integer,
                            Optional ByVal DemoIndex As Integer = 0)
        Dim lokstr As String
        Dim SubPfad As String
        Dim SubPat As String
        Dim SubFolder As String
        Dim dInfo As System.IO.FileInfo

        SubFolder = _GetSubDir(Art, "")

        lokstr = ""
        SubPat = ""
        _BELLATIA_Main_Config.Datenpfad = ""
        ' The configured base path always ends with a backslash afterwards, so the concatenations
        ' below do not need one.
        _BELLATIA_Main_Config.Datenpfad = _ConfigIniItemlesen("Datenpfad")
        If Mid(_BELLATIA_Main_Config.Datenpfad, Len(_BELLATIA_Main_Config.Datenpfad), 1) <> "\" Then _BELLATIA_Main_Config.Datenpfad &= "\"

        lokstr = ""
        lokstr = _BELLATIA_Main_Config.PatientData_PNUM
        ' Left-pads to six digits; longer numbers are left as they are.
        Do While Len(lokstr) < 6
            lokstr = "0" & lokstr
        Loop

        SubPat = lokstr
        SubPfad = SubFolder
        If DemoIndex > 0 Then
            lokstr = ""
            lokstr = DemoIndex
            Do While Len(lokstr) < 6
                lokstr = "0" & lokstr
            Loop
            ' Demo paths always use subfolder "01", whatever Art is.
            SubFolder = "01"
            ' Demo index 7 gives the folder name "SAM000007".
            lokstr = "SAM" & lokstr

            _BELLATIA_Main_Config._DEMODatenpfad = _BELLATIA_Main_Config.Datenpfad
            _BELLATIA_Main_Config._DEMODatenpfad_bilder = _BELLATIA_Main_Config.Datenpfad
            _BELLATIA_Main_Config._DEMOBehandler = _BELLATIA_Main_Config.Behandler
            _BELLATIA_Main_Config._DEMODatenpfad = _BELLATIA_Main_Config._DEMODatenpfad & _BELLATIA_Main_Config._DEMOBehandler & "\" & lokstr & "\"
            _BELLATIA_Main_Config._DEMODatenpfad_aktuell = _BELLATIA_Main_Config._DEMODatenpfad & SubFolder & "\"
            ' The demo patient number is the negated index, e.g. 7 becomes -7.
            _BELLATIA_Main_Config._DEMOPatientData_PAT_NUMMER = -(DemoIndex)
            _BELLATIA_Main_Config._DEMOSortBrowserDesc = _BELLATIA_Main_Config.SortBrowserDesc
            _BELLATIA_Main_Config.Datenpfad = _BELLATIA_Main_Config.Datenpfad & _BELLATIA_Main_Config.Behandler & "\" & SubPat & "\"
            _BELLATIA_Main_Config.Datenpfad_aktuell = _BELLATIA_Main_Config.Datenpfad & SubPfad & "\"

            ' In the demo case, the current folder is replaced by _currentFolder rather than the
            ' path built on the line above.
            _BELLATIA_Main_Config.Datenpfad_aktuell = _BELLATIA_Main_Config._currentFolder
            Try
                ' Each path ends in a backslash, so FileInfo.Directory is that folder itself, and
                ' Create makes it together with any missing parents.
                dInfo = New System.IO.FileInfo(_BELLATIA_Main_Config._DEMODatenpfad)
                If Not dInfo.Directory.Exists Then dInfo.Directory.Create()

                dInfo = New System.IO.FileInfo(_BELLATIA_Main_Config._DEMODatenpfad_aktuell)
                If Not dInfo.Directory.Exists Then dInfo.Directory.Create()

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "PfadeSetzen")
            End Try
        Else
            _BELLATIA_Main_Config.Datenpfad = _BELLATIA_Main_Config.Datenpfad & _BELLATIA_Main_Config.Behandler & "\" & SubPat & "\"
            _BELLATIA_Main_Config.Datenpfad_aktuell = _BELLATIA_Main_Config.Datenpfad & SubFolder & "\"
            ' The recycle path is based on Datenpfad_bilder rather than Datenpfad, and it is not
            ' created here.
            _BELLATIA_Main_Config.Recyclepfad_aktuell = _BELLATIA_Main_Config.Datenpfad_bilder & _BELLATIA_Main_Config.Behandler & "\RECYCLE\" & SubPat & "\"
            Try
                dInfo = New System.IO.FileInfo(_BELLATIA_Main_Config.Datenpfad)
                If Not dInfo.Directory.Exists Then dInfo.Directory.Create()

                dInfo = New System.IO.FileInfo(_BELLATIA_Main_Config.Datenpfad_aktuell)
                If Not dInfo.Directory.Exists Then dInfo.Directory.Create()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "PfadeSetzen")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears the caller's structure, then fills it from the t_texte row for the given patient
    ''' number and file name. Single quotes in the name are doubled for the SQL literal. With On
    ''' Error Resume Next, a failed read leaves the cleared values in place.
    ''' </summary>
    Public Function _pic_infos_lesen_Result(ByVal Filenam As String, ByVal Art As String, ByRef _pic_infos As _PictInfo_Struct, ByVal _PAT_Nummer As Long) As Boolean
        Dim tmpDataTable As DataTable
        Dim lokTsql As String

        On Error Resume Next

        _pic_infos.gruppe = ""
        _pic_infos.kurzinfo = ""
        _pic_infos.texte = ""
        _pic_infos.Filenamen = ""
        _pic_infos.nummer = 0
        _pic_infos.gruppe1 = ""
        _pic_infos.gruppe2 = ""
        _pic_infos.gruppe3 = ""
        _pic_infos.gruppe4 = ""
        _pic_infos.Sort = 0

        tmpDataTable = New Data.DataTable
        lokTsql = "Select texte, Filenamen, Kurzinfo, gruppe, datum, nummer,gruppe1,gruppe2,gruppe3,gruppe4,Sort from t_texte where pat_nummer = "
        lokTsql &= _PAT_Nummer
        lokTsql &= " and Filenamen = '" & Replace(Filenam, "'", "''") & "'"
        DB_Command(lokTsql, "S", tmpDataTable)

        _pic_infos.gruppe = GetFieldValue("gruppe", tmpDataTable)
        _pic_infos.kurzinfo = GetFieldValue("Kurzinfo", tmpDataTable)
        _pic_infos.texte = GetFieldValue("texte", tmpDataTable)
        _pic_infos.Filenamen = GetFieldValue("Filenamen", tmpDataTable)
        _pic_infos.nummer = GetFieldValue("nummer", tmpDataTable)
        _pic_infos.Datum = GetFieldValue("datum", tmpDataTable)
        _pic_infos.gruppe1 = GetFieldValue("gruppe1", tmpDataTable)
        _pic_infos.gruppe2 = GetFieldValue("gruppe2", tmpDataTable)
        _pic_infos.gruppe3 = GetFieldValue("gruppe3", tmpDataTable)
        _pic_infos.gruppe4 = GetFieldValue("gruppe4", tmpDataTable)
        _pic_infos.Sort = GetFieldValue("Sort", tmpDataTable)

    End Function

    ''' <summary>
    ''' Deletes every t_texte row of the current patient with this file name and returns "".
    ''' </summary>
    Public Function _pic_infos_delete(ByVal Filenam As String) As String
        Dim lokTsql As String
        Dim tmpstring As String = ""

        lokTsql = "delete from t_texte where pat_nummer = "
        lokTsql &= _BELLATIA_Main_Config.PatientData_PAT_NUMMER
        lokTsql &= " and Filenamen = '" & Replace(Filenam, "'", "''") & "'"
        DB_Command(lokTsql, "D")

        Return tmpstring
    End Function
    ''' <summary>
    ''' Returns the text after the last backslash or forward slash. For example, "C:\a/b.jpg" gives
    ''' "b.jpg", a path ending in a separator gives "", and a name without separators is returned
    ''' whole.
    ''' </summary>
    Public Function filenamefromfilepath(ByVal _Filename As String) As String
        Dim lokFileName As String = _Filename
        Dim lokRes As String = ""
        Dim i As Integer
        On Error Resume Next
        For i = 1 To _Filename.Length
            If Mid(_Filename, i, 1) = "\" Or Mid(_Filename, i, 1) = "/" Then
                lokRes = ""
            Else
                lokRes = lokRes & Mid(_Filename, i, 1)
            End If
        Next

        Return lokRes
    End Function
    ''' <summary>
    ''' Uses the same scan as filenamefromfilepath and returns everything up to and including the
    ''' last separator. "C:\a\b.jpg" gives "C:\a\", and a bare name gives "".
    ''' </summary>
    Public Function pathfromfilepath(ByVal _Filename As String) As String
        Dim strLength As Integer
        Dim PathorFile As String = "File"
        Dim lokFileName As String = _Filename
        Dim lokRes As String = ""
        Dim i As Integer
        On Error Resume Next
        For i = 1 To _Filename.Length
            If Mid(_Filename, i, 1) = "\" Or Mid(_Filename, i, 1) = "/" Then
                lokRes = ""
            Else
                lokRes = lokRes & Mid(_Filename, i, 1)
            End If
        Next

        Return _Filename.Substring(0, _Filename.Length - lokRes.Length)
    End Function

    ''' <summary>
    ''' Strips a trailing ".small" regardless of case, so "x.jpg.SMALL" gives "x.jpg". Names shorter
    ''' than six characters come back unchanged.
    ''' </summary>
    Public Function ThumNailExtentfernen(ByVal _Filename As String) As String
        Dim lokerg As String
        On Error Resume Next
        lokerg = _Filename
        If Right(lokerg, ".small".Length).ToUpper = ".small".ToUpper Then lokerg = lokerg.Substring(0, lokerg.Length - ".small".Length)


        Return lokerg
    End Function
    ''' <summary>
    ''' The name as it is when the folder holds no file of that name, else the name with "_2", "_3"
    ''' and so on before the extension. Names by the second thus stay apart, e.g. 20240101-100000.jpg
    ''' and 20240101-100000_2.jpg.
    ''' </summary>
    Public Function _FreierDateiname(ByVal Pfad As String, ByVal Dateiname As String) As String
        Dim lokerg As String = Dateiname
        Dim _Nr As Integer = 1
        ' Pfad is joined by plain concatenation, so it must already end with a separator.
        While IO.File.Exists(Pfad & lokerg)
            _Nr += 1
            ' Each candidate is rebuilt from the original name, giving "a_2.jpg" and then
            ' "a_3.jpg" rather than stacked suffixes.
            lokerg = IO.Path.GetFileNameWithoutExtension(Dateiname) & "_" & _Nr & IO.Path.GetExtension(Dateiname)
        End While
        Return lokerg
    End Function
    ''' <summary>
    ''' Left-pads with zeros to anzstellen characters; fill0("7", 3) gives "007", and longer input
    ''' is returned unchanged.
    ''' </summary>
    Public Function fill0(ByVal tmptext As String, ByVal anzstellen As Integer) As String
        Dim lokerg As String
        On Error Resume Next
        lokerg = tmptext
        If Len(tmptext) >= anzstellen Then
            Return lokerg
        End If
        Do While Len(lokerg) < anzstellen
            lokerg = "0" & lokerg
        Loop

        Return lokerg
    End Function
    ''' <summary>
    ''' Fills the caller's table with file name and group rows for one group. The patient is the
    ''' demo patient when Aktueller_Ordner is "DEMO", otherwise the current patient. Returns "".
    ''' </summary>
    Public Function _pic_infos_lesen_GRUPPE(ByVal gruppe As String, ByRef _Datatable As DataTable) As String

        Dim lokTsql As String
        Dim tmpstring As String = ""


        lokTsql = "Select Filenamen, gruppe from t_texte where pat_nummer = "

        If _BELLATIA_Main_Config.Aktueller_Ordner = "DEMO" Then
            lokTsql &= _BELLATIA_Main_Config._DEMOPatientData_PAT_NUMMER
        Else
            lokTsql &= _BELLATIA_Main_Config.PatientData_PAT_NUMMER
        End If
        lokTsql &= " and gruppe = '" & Replace(gruppe, "'", "''") & "'"
        DB_Open()
        DB_Command(lokTsql, "S", _Datatable)


        Return tmpstring
    End Function
    ''' <summary>
    ''' Lists the group's rows across all patients, keeping only rows with a non-empty PfadFile,
    ''' ordered by surname and then first name. The LEFT JOIN keeps rows with no matching patient,
    ''' and their name columns are null.
    ''' </summary>
    Public Function _pic_infos_lesen_GRUPPE_Global(ByVal gruppe As String, ByRef _Datatable As DataTable) As String

        Dim lokTsql As String
        Dim tmpstring As String = ""
        lokTsql = "SELECT T_Texte.pat_nummer, T_Texte.Filenamen, patient.nachName, patient.vorName, T_Texte.Kurzinfo, T_Texte.Gruppe, T_Texte.PfadFile, patient.patNummer, patient.titel"
        lokTsql = lokTsql & " FROM T_Texte LEFT JOIN patient ON T_Texte.pat_nummer = patient.Nummer"
        lokTsql = lokTsql & " where gruppe = '" & Replace(gruppe, "'", "''") & "' and PfadFile <> ''"
        lokTsql = lokTsql & " order by patient.nachName, patient.vorName"
        DB_Open()
        DB_Command(lokTsql, "S", _Datatable)


        Return tmpstring
    End Function
    ''' <summary>
    ''' Returns the highest t_texte nummer for the patient whose patnummer matches, which differs
    ''' from the internal Nummer used as the join key. MAX over no rows gives NULL, which is
    ''' returned as 0.
    ''' </summary>
    Public Function _VDDS_Marker(ByVal PatNummer As Long) As Long
        Dim lokTsql As String
        Dim lokDatatable As DataTable = New DataTable
        Dim tmpresult As Long

        Dim ii As Integer = 0
        Dim tmpPath As String = ""

        tmpresult = 0

        lokTsql = "SELECT max(T_Texte.nummer) as maxnum"
        lokTsql = lokTsql & " FROM T_Texte LEFT JOIN patient ON T_Texte.pat_nummer = patient.Nummer"
        lokTsql = lokTsql & " where patient.patnummer = " & PatNummer
        DB_Open()
        DB_Command(lokTsql, "S", lokDatatable)
        Dim dr As DataRow

        dr = lokDatatable.Rows.Item(0)
        If IsDBNull(dr.Item("maxnum")) Then Return tmpresult
        tmpresult = dr.Item("maxnum")

        Return tmpresult
    End Function

    ''' <summary>
    ''' Reads a value from vdds_mmi.ini in the Windows folder named by WINDIR. The default is "",
    ''' and values longer than the 254-character buffer are cut short.
    ''' </summary>
    Public Function VDDSMedia_Lesen(ByVal Section As String, ByVal Eintrag As String) As String
        Dim strInfoFile As String = "vdds_mmi.ini"
        Dim ApplicationPath As Integer = 0
        Dim VDDSMEDILocalDir As String = ""

        Dim lokwintmpstr As String = ""
        Dim lokString As New System.Text.StringBuilder(254)
        Dim tmpstringresult As String

        lokwintmpstr = ""
        lokwintmpstr = System.Environment.SystemDirectory.ToString
        lokwintmpstr = Environment.GetEnvironmentVariable("WINDIR") & "\"

        strInfoFile = lokwintmpstr & strInfoFile

        lokString = Nothing
        lokString = New System.Text.StringBuilder(254)

        APIFunctions.GetPrivateProfileString(Section, Eintrag, "", lokString, lokString.Capacity, strInfoFile)

        tmpstringresult = ""
        tmpstringresult = lokString.ToString

        VDDSMEDILocalDir = tmpstringresult


        Return VDDSMEDILocalDir
    End Function
    ''' <summary>
    ''' Inserts one t_texte row for a picture, with kategorie set to DOK_EDA and mandant set to the
    ''' current Behandler. The texte column is filled only when _text is not blank after trimming.
    ''' Quotes in all string values are doubled.
    ''' </summary>
    Public Sub _Bild_in_db_eintragen(ByVal _kurzinfo As String, ByVal _gruppe As String, ByVal _patnummer As Long, ByVal _lfile As String, ByVal _Pfadfile As String, Optional ByVal _text As String = "")
        Dim lokTsql As String = ""

        On Error Resume Next

        If Len(Trim(_text)) > 0 Then
            lokTsql = "insert into t_texte(texte,kurzinfo,gruppe,pat_nummer,Filenamen, PfadFile,kategorie,mandant) Select "
            lokTsql = lokTsql & "'" & Replace(_text, "'", "''") & "',"
            lokTsql = lokTsql & "'" & Replace(_kurzinfo, "'", "''") & "',"
            lokTsql = lokTsql & "'" & Replace(_gruppe, "'", "''") & "' ,"
            lokTsql = lokTsql & _patnummer & ","
            lokTsql = lokTsql & "'" & Replace(_lfile, "'", "''") & "',"
            lokTsql = lokTsql & "'" & Replace(_Pfadfile, "'", "''") & "',"
            lokTsql = lokTsql & "" & DOK_EDA & ","
            lokTsql = lokTsql & "" & _BELLATIA_Main_Config.Behandler & ""

        Else
            lokTsql = "insert into t_texte(kurzinfo,gruppe,pat_nummer,Filenamen, PfadFile,kategorie,mandant) Select "
            lokTsql = lokTsql & "'" & Replace(_kurzinfo, "'", "''") & "',"
            lokTsql = lokTsql & "'" & Replace(_gruppe, "'", "''") & "' ,"
            lokTsql = lokTsql & _patnummer & ","
            lokTsql = lokTsql & "'" & Replace(_lfile, "'", "''") & "',"
            lokTsql = lokTsql & "'" & Replace(_Pfadfile, "'", "''") & "',"
            lokTsql = lokTsql & "" & DOK_EDA & ","
            lokTsql = lokTsql & "" & _BELLATIA_Main_Config.Behandler & ""

        End If
        DB_Command(lokTsql, "I")
    End Sub
    ''' <summary>
    ''' Changes PfadFile on every row of the patient with this file name.
    ''' </summary>
    Public Sub _Bild_in_db_verschieben(ByVal _patnummer As Long, ByVal _lfile As String, ByVal _Pfadfile As String)
        Dim lokTsql As String = ""

        On Error Resume Next
        lokTsql = "Update t_texte set PfadFile = '" & Replace(_Pfadfile, "'", "''") & "' where pat_nummer = "
        lokTsql = lokTsql & _patnummer
        lokTsql = lokTsql & " and Filenamen = '" & Replace(_lfile, "'", "''") & "'"
        DB_Open()
        DB_Command(lokTsql, "U")
    End Sub
    ''' <summary>
    ''' Copies the patient's rows for this file to newpatnummer with the new PfadFile. The source
    ''' rows are left in place, because this method only inserts.
    ''' </summary>
    Public Sub _Bild_in_db_Patient_verschieben(ByVal _patnummer As Long, ByVal _lfile As String, ByVal _Pfadfile As String, ByVal newpatnummer As Long)
        Dim lokTsql As String = ""

        On Error Resume Next
        lokTsql = "INSERT INTO T_Texte ( Mandant, pat_nummer, Datum, Kategorie, KarteiNummer, [Text], texte, Filenamen, Kurzinfo, Gruppe, PfadFile )"
        lokTsql &= " SELECT T_Texte.Mandant, " & newpatnummer & ", T_Texte.Datum, T_Texte.Kategorie, T_Texte.KarteiNummer, T_Texte.Text, T_Texte.texte, T_Texte.Filenamen, T_Texte.Kurzinfo, T_Texte.Gruppe, '" & Replace(_Pfadfile, "'", "''") & "'"
        lokTsql &= " FROM T_Texte"
        lokTsql &= " WHERE (((T_Texte.pat_nummer)=" & _patnummer & ") AND ((T_Texte.Filenamen)='" & Replace(_lfile, "'", "''") & "'))"
        DB_Open()
        DB_Command(lokTsql, "I")
    End Sub
    ''' <summary>
    ''' Returns the PWD_System column of the mandant 1 row.
    ''' </summary>
    Public Function _Mandant_laden() As String
        Dim lokTSQL As String = ""
        Dim lokdata As DataTable
        Dim tmpString As String

        On Error Resume Next
        lokdata = New DataTable
        tmpString = ""
        lokTSQL = "Select * from s_mandant where mandant = 1"
        DB_Command(lokTSQL, "S", lokdata)
        tmpString = GetFieldValue("PWD_System", lokdata)

        Return tmpString
    End Function
    ''' <summary>
    ''' Returns the stext of the s_tabreiter row with art 1 at position _btn.
    ''' </summary>
    Public Function _TabReiter_laden(ByVal _btn As Integer) As String
        Dim lokTSQL As String = ""
        Dim lokdata As DataTable
        Dim tmpString As String

        On Error Resume Next
        lokdata = New DataTable
        tmpString = ""
        lokTSQL = "Select * from s_tabreiter where art = 1 and sortierung = " & _btn
        DB_Command(lokTSQL, "S", lokdata)
        tmpString = GetFieldValue("stext", lokdata)

        Return tmpString
    End Function

    ''' <summary>
    ''' Looks up the internal nummer of the patient whose patnummer is PatientData_PATMove_PNUM and
    ''' stores it in PatientData_PATMove_NUMMER.
    ''' </summary>
    Public Sub _Patient_Daten_move_laden()
        Dim tmpSQLString As String = ""
        Dim tmpSQLString2 As String = ""

        Dim lokFelder As String = ""
        Dim lokDatatable As DataTable


        lokDatatable = New DataTable
        tmpSQLString = "Select nummer, Patnummer, Nachname, Vorname, patgeburtsdatum, titel, patgeschlecht, patversicherungsnr, strasse, postleitzahl, ort, staat, pattelefon, pattelefon1, patemail, patmobiltel, patfax, verw_patpict from patient where "
        tmpSQLString &= "  patnummer = " & _BELLATIA_Main_Config.PatientData_PATMove_PNUM
        tmpSQLString &= lokFelder

        DB_Open()
        DB_Command(tmpSQLString, "S", lokDatatable)
        Try
            _BELLATIA_Main_Config.PatientData_PATMove_NUMMER = GetFieldValue("nummer", lokDatatable)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Makes sure s_tabreiter has art 2 rows for positions 1 to 10; the loop ends when i reaches
    ''' 11. Each missing row is inserted with empty text.
    ''' </summary>
    Public Function _Samples_pruefen() As String
        Dim lokTSQL As String = ""
        Dim lokdata As DataTable
        Dim i As Integer
        Dim tmpString As String

        On Error Resume Next
        lokdata = New DataTable
        i = 1
        Do
            lokTSQL = "Select * from s_tabreiter where art = 2 and sortierung = " & i
            DB_Command(lokTSQL, "S", lokdata)
            If lokdata.Rows.Count = 0 Then
                lokTSQL = "Insert into s_tabreiter (art, Sortierung,stext) select " & 2 & "," & i & ", ''"
                DB_Command(lokTSQL, "I")
            End If
            i = i + 1
        Loop Until i = 11

        Return tmpString
    End Function
    ''' <summary>
    ''' Returns the stext of the art 2 row at position _btn, which is the set that _Samples_pruefen
    ''' fills in.
    ''' </summary>
    Public Function _Samples_laden(ByVal _btn As Integer) As String
        Dim lokTSQL As String = ""
        Dim lokdata As DataTable
        Dim tmpString As String

        On Error Resume Next
        lokdata = New DataTable
        tmpString = ""
        lokTSQL = "Select * from s_tabreiter where art = 2 and sortierung = " & _btn
        DB_Command(lokTSQL, "S", lokdata)
        tmpString = GetFieldValue("stext", lokdata)

        Return tmpString
    End Function

    ''' <summary>
    ''' Returns the lower-case extension without its dot after removing ".small". For example,
    ''' "A.JPG.small" gives "jpg", and a name without an extension gives "".
    ''' </summary>
    Public Function _find_ext(_FName As String) As String
        Dim tmpstring As String = ""
        Dim result As String = ""
        Dim dateinfo As System.IO.FileInfo

        dateinfo = New System.IO.FileInfo(ThumNailExtentfernen(_FName))

        tmpstring = LCase(dateinfo.Extension.Trim("."))

        result = ""
        result = tmpstring
        Return result
    End Function
    ''' <summary>
    ''' Opens the file exclusively for reading. Only an IOException, such as a sharing violation,
    ''' counts as open. A missing file or any other exception gives False.
    ''' </summary>
    Public Function IsDateiGeöffnet(ByVal dateiPfad As String) As Boolean
        If Not IO.File.Exists(dateiPfad) Then
            Return False
        End If
        Try
            Dim dateien As IO.FileStream = IO.File.Open(dateiPfad, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
            'Datei muss geschlossen werden
            dateien.Close()
            Return False
        Catch ex As IO.IOException
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes all t_texte rows of the current patient.
    ''' </summary>
    Public Function _pic_infos_delete_Patient() As String
        Dim lokTsql As String
        Dim tmpstring As String = ""

        lokTsql = "delete from t_texte where pat_nummer = "
        lokTsql &= _BELLATIA_Main_Config.PatientData_PAT_NUMMER
        DB_Open()
        DB_Command(lokTsql, "D")

        Return tmpstring
    End Function

    ''' <summary>
    ''' Starts two registration programs from _path with /AUTO and does not wait for either. On OS
    ''' major version 6 or later, the first is started with the runas verb; the second never is.
    ''' </summary>
    Public Function VDDSREGCHeck(ByVal _path As String)
        Dim myProcessInfo As New System.Diagnostics.ProcessStartInfo()
        myProcessInfo.FileName = IO.Path.Combine(_path, "EDAVDDSReg.exe")
        myProcessInfo.Arguments = ("/AUTO")
        If System.Environment.OSVersion.Version.Major >= 6 And System.Environment.OSVersion.Version.Minor >= 0 Then
            myProcessInfo.Verb = ("runas")
        End If

        System.Diagnostics.Process.Start(myProcessInfo)

        Dim myProcessInfo2 As New System.Diagnostics.ProcessStartInfo()
        myProcessInfo2.FileName = IO.Path.Combine(_path, "EDAVDDSReg_User.exe")
        myProcessInfo2.Arguments = ("/AUTO")
        System.Diagnostics.Process.Start(myProcessInfo2)
    End Function

    ''' <summary>
    ''' Same digit-sum formula as lizenzcheck, without the version factor, so the result lies in 0
    ''' to 344. For example, module 8001 with serial 123 gives 318.
    ''' </summary>
    Public Function Modul_Generate(ByVal modul As Long, ByVal sernr As Long) As Long

        Dim i As Integer
        Dim lokmodulNumber As Long
        Dim lokresult As Long

        On Error Resume Next

        lokresult = 0
        lokmodulNumber = 0
        For i = 1 To Len(sernr.ToString)
            lokmodulNumber = lokmodulNumber + Mid(sernr.ToString, i, 1)
        Next

        lokmodulNumber = lokmodulNumber * modul
        lokmodulNumber = lokmodulNumber * 13
        lokmodulNumber = lokmodulNumber Mod 345

        lokresult = lokmodulNumber

        Return lokresult

    End Function
    ''' <summary>
    ''' Returns "NoDir", "NoFile" or "Error", or the outcome of comparing the running version with
    ''' the first line of Version.txt. Datenbankpfad must end with a backslash.
    ''' </summary>
    Public Function CheckUpdate() As String 'Version.txt checken, bei neuer Update anbieten
        Dim lokpath As String = _BELLATIA_Main_Config.Datenbankpfad & "Update\Version.txt"
        Dim dInfo As System.IO.FileInfo = New System.IO.FileInfo(lokpath)
        Dim _Usedversion As String = ""
        Dim _Updateversion As String = ""
        Dim lokResult As String = ""
        Dim lokfile As String()

        If Not dInfo.Directory.Exists Then
            lokResult = "NoDir"
            Return lokResult
        End If
        If Not dInfo.Exists Then
            lokResult = "NoFile"
            Return lokResult
        End If

        Try
            dInfo = Nothing
            lokfile = System.IO.File.ReadAllLines(lokpath)
            _Usedversion = lokfile(0)
            _Usedversion = _Usedversion.Trim()

            _Updateversion = Application.ProductVersion
            _Updateversion = _Updateversion.Trim()

            If New Version(_Updateversion).CompareTo(New Version(_Usedversion)) < 0 Then
                lokResult = "Update starten"
            Else
                lokResult = "Update NICHT ausführen"
            End If


        Catch ex As Exception
            lokResult = "Error"
            Return lokResult
        End Try

        Return lokResult
    End Function
    ''' <summary>
    ''' Starts Setup.exe from the Update\Setup folder under Datenbankpfad and returns without
    ''' waiting.
    ''' </summary>
    Public Sub StartUpdate()
        Dim lokpath As String = _BELLATIA_Main_Config.Datenbankpfad & "Update\Setup\Setup.exe"

        Dim tmpobjProcess As System.Diagnostics.Process
        tmpobjProcess = New System.Diagnostics.Process()
        System.Diagnostics.Process.Start(lokpath)
    End Sub
    ''' <summary>
    ''' With no file name given, it appends to a daily file in the startup folder, named with the
    ''' date in yyyy-MM-dd form. Each line holds the time, the current data folder and the message,
    ''' separated by tabs. Write failures are ignored.
    ''' </summary>
    Public Sub LogMessage(ByVal Message As String, Optional ByVal LogFileName As String = "")
        Dim SW As System.IO.StreamWriter

        If LogFileName.Length = 0 Then
            LogFileName = Application.StartupPath & "\EventLog_" & Format(Now, "yyyy-MM-dd") & ".log"
        End If

        Try
            SW = System.IO.File.AppendText(LogFileName)
            SW.WriteLine(Now & vbTab & _BELLATIA_Main_Config.Datenpfad_aktuell & vbTab & Message)
            SW.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Appends a semicolon-separated time and text line to Cam_Log.txt, creating the file if
    ''' needed. There is no Try block, so I/O errors reach the caller.
    ''' </summary>
    Public Sub _Write_Log(ByVal _Info As String)
        Dim fs As FileStream = New FileStream(Application.StartupPath & "\Cam_Log.txt", FileMode.Append)
        Dim sw As StreamWriter = New StreamWriter(fs)
        sw.WriteLine(Now & ";" & _Info)
        sw.Close()
    End Sub


End Module
