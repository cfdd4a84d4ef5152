' Supplies the helpers behind the image export: locating the per-user settings INI and reading or
' writing its Allgemein keys, zero-padding text, querying T_Texte, reading VDDS INI entries, and
' the export itself. The export reads each MMOIDn entry from the interface file at VDDSMEDIA_File
' and looks the number up in T_Texte. It copies the referenced file into the temp folder, writes
' the copy's path under MMOPATH and finally sets Ready to 1. VDDSMEDIA_File, the MMOID count and
' Datenbankpfad must be set in the shared config before the export runs.
Imports System
Imports System.IO
Imports System.Text

Module mdlVDDSImgExpEDAGLobal

    ''' <summary>
    ''' Builds the settings paths under the roaming application data folder, adding a backslash if
    ''' missing, giving &lt;AppData&gt;\Galnodex\EDA.ini. It only sets the paths; it neither creates
    ''' the folder nor checks the file.
    ''' </summary>
    Public Sub _CheckLokalSettingsfile()

        Dim _userappdata As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        If _userappdata.Substring(_userappdata.Length - 1, 1) <> "\" Then
            _userappdata = _userappdata + "\"
        End If

        _BELLATIA_Main_VDDSConfig._LocalSettingsFolder = _userappdata + "Galnodex\"

        _userappdata = _userappdata + "Galnodex\EDA.ini"

        _BELLATIA_Main_VDDSConfig._LocalSettingsFileEDA = _userappdata


    End Sub
    ''' <summary>
    ''' Uses the same lookup as the form's method of this name: the key comes from section Allgemein
    ''' of EDA.ini, and the result is an empty string when the key is absent.
    ''' </summary>
    Public Function _ConfigIniItemlesen _
                    (ByVal tmpkey As String, Optional ByVal onlyreadregistry As Boolean = False) As String

        Dim _readreturn As String = ""
        Dim lpReturnedstring As StringBuilder = Nothing

        On Error Resume Next

        lpReturnedstring = New System.Text.StringBuilder(254)
        Call APIFunctions.GetPrivateProfileString _
             ("Allgemein", tmpkey, "", lpReturnedstring, _
              lpReturnedstring.Capacity, _BELLATIA_Main_VDDSConfig._LocalSettingsFileEDA)
        _readreturn = lpReturnedstring.ToString()


        Return _readreturn

    End Function
    Public Sub _ConfigIniItemschreiben(ByVal tmpkey As String, ByVal tmpvalue As String)

        On Error Resume Next

        ' Writes into the same Allgemein section that _ConfigIniItemlesen reads.
        Call APIFunctions.WritePrivateProfileString _
            ("Allgemein", tmpkey, tmpvalue, _BELLATIA_Main_VDDSConfig._LocalSettingsFileEDA)

    End Sub
    Public Function fill0(ByVal tmptext As String, ByVal anzstellen As Integer) As String

        '**************************************************************************************
        '* Text mit 0 links auffüllen                                                        *
        '***************************************************************************************

        Dim returntext As String = tmptext

        On Error Resume Next

        ' Text already at or above the width comes back unchanged, e.g. fill0("123456", 4) gives
        ' "123456". By contrast, fill0("42", 5) prepends zeros one at a time to give "00042".
        If Len(tmptext) >= anzstellen Then Return returntext


        While Len(returntext) < anzstellen
            returntext = "0" + returntext
        End While

        Return returntext

    End Function
    Public Function _VDDS_Marker(ByVal PatNummer As Long) As Long
        Dim Mdt As New DataTable
        Dim rckgabe As Long
        Dim anz As Integer
        Dim z As Integer

        Dim dr As DataRow
        Dim sql As String
        Dim lastanz As Integer
        Dim lastdate As String
        Dim tmpstring As String

        Dim actdatum As Date

        Dim newmarker As Long
        _VDDS_Marker = 0

        rckgabe = 0
        tmpstring = ""
        newmarker = 0

        ' The aggregate has no GROUP BY, so it returns one row even when nothing matches; MAX is
        ' then NULL and the function returns 0. Otherwise the result is the highest T_Texte number
        ' among the patient's texts.
        sql = "SELECT max(T_Texte.nummer) as maxnum"
        sql = sql & " FROM T_Texte LEFT JOIN patient ON T_Texte.pat_nummer = patient.Nummer"
        sql = sql & " where patient.patnummer = " & PatNummer


        DB_Open()
        DB_Command(sql, "S", Mdt)

        dr = Mdt.Rows(0)

        If IsDBNull(dr("maxnum")) Then Return rckgabe

        rckgabe = dr("maxnum")

        Return rckgabe


    End Function
    Public Function VDDSMedia_Lesen(ByVal Section As String, ByVal Eintrag As String) As String
        Dim lpReturnedstring As StringBuilder


        Dim mmoidsfile As String = "vdds_mmi.ini"
        Dim myCount As Integer = 0

        Dim myreturn As String = ""

        Dim mycounter As Integer = 1

        Dim filepath As String = ""
        filepath = System.Environment.SystemDirectory.ToString

        filepath = System.Environment.GetEnvironmentVariable("WINDIR") + "\"

        ' The file read is vdds_mmi.ini in the folder named by the WINDIR environment variable; a
        ' missing entry gives an empty string.
        mmoidsfile = filepath & mmoidsfile

        lpReturnedstring = New System.Text.StringBuilder(254)
        Call APIFunctions.GetPrivateProfileString _
             (Section, Eintrag, "", lpReturnedstring, lpReturnedstring.Capacity, mmoidsfile)

        Dim teststring As String = ""
        teststring = lpReturnedstring.ToString

        myreturn = teststring

        Return myreturn
    End Function
    Public Function _VDDS_BildExport_MMOIDS(ByVal Art As Integer, ByVal PatNummer As Long) As Long

        Dim Mdt As New DataTable
        Dim rckgabe As Long
        Dim anz As Integer

        Dim dr As DataRow
        Dim sql As String
        Dim lastanz As Integer
        Dim lastdate As String
        Dim tmpstring As String

        Dim _pfadfile As String
        Dim actdatum As Date

        Dim newmarker As Long

        Dim tmepfad As String
        Dim tmpfn As String

        Dim tmpcounter As Integer = 0


        Dim _fi As FileInfo
        Dim ziel_exp As String = ""

        Dim mmoids As String
        Dim mmoids_val As String = ""
        Dim ziel_mmopath As String = ""
        Dim patquerystring As String

        Dim counter As Integer

        Dim mmoidfeld As String = ""

        Dim patnote As String = ""

        Dim _zielpfad As String = ""

        _VDDS_BildExport_MMOIDS = 0

        rckgabe = 0
        tmpstring = ""
        newmarker = 0

        Dim mycounter As Integer = 1
        ' The count comes from PatientenausSchnittstelle. At 0 the loop body never runs, but Ready
        ' is still written.
        Dim anzcount As Integer = CInt(_BELLATIA_Main_VDDSConfig.VDDSMEDIA_MMOIDS_COUNT)

        For counter = mycounter To anzcount

            newmarker = 0

            mmoidfeld = "MMOID" + counter.ToString

            ' Entries that are missing or not a whole number are skipped, so no MMOPATH is written
            ' for them.
            If Not Long.TryParse(EintragausSchnittstelle("MMOIDS", mmoidfeld), newmarker) Then Continue For

            patquerystring = "SELECT *"
            patquerystring = patquerystring & " FROM T_Texte"
            patquerystring = patquerystring + " where nummer = " + newmarker.ToString

            DB_Open()
            ' Fill adds to the rows already held, so each ID starts with an empty table.
            Mdt = New DataTable
            DB_Command(patquerystring, "S", Mdt)

            ' Each matching row is copied; with no row, nothing is exported for this ID.
            For Each dr In Mdt.Rows
                Try
                    _pfadfile = _BELLATIA_Main_VDDSConfig.Datenbankpfad

                    ' The source path is Datenbankpfad followed directly by the record's Pfadfile
                    ' value.
                    _pfadfile = _pfadfile & dr("Pfadfile")

                    _fi = New FileInfo(_pfadfile)

                    _zielpfad = System.IO.Path.GetTempPath()


                    ' The timestamp parts are not zero-padded, e.g. 5 January 2014 09:07:03 for
                    ' MMOID1 gives "EDA201415973_1_". The MMOID number keeps files with the same
                    ' Filenamen in the same second apart; CopyTo is called with overwrite True.
                    ziel_exp = _zielpfad + "EDA" + Now.Year.ToString
                    ziel_exp = ziel_exp + Now.Month.ToString
                    ziel_exp = ziel_exp + Now.Day.ToString
                    ziel_exp = ziel_exp + Now.Hour.ToString
                    ziel_exp = ziel_exp + Now.Minute.ToString
                    ziel_exp = ziel_exp + Now.Second.ToString + "_" + counter.ToString + "_"

                    ziel_exp = ziel_exp & dr("Filenamen")


                    ' A missing source file gives no copy and no MMOPATH entry. Any error in a row
                    ' is swallowed by the empty Catch, and the loop moves on to the next row.
                    If _fi.Exists = True Then


                        _fi.CopyTo(ziel_exp, True)

                        ' The answer for this ID goes under the same MMOIDn key name in section
                        ' MMOPATH of the interface file.
                        APIFunctions.WritePrivateProfileString _
                        ("MMOPATH", mmoidfeld, ziel_exp, _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File)


                    End If

                Catch

                End Try

                _fi = Nothing

            Next


        Next

        ' Ready=1 is written after all IDs are processed, whether or not any copy succeeded.
        APIFunctions.WritePrivateProfileString _
        ("MMOIDS", "Ready", "1", _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File)

        ' rckgabe is never changed, so the result is 0.
        Return rckgabe


    End Function
    ''' <summary>
    ''' Reads any section and key from the interface file at VDDSMEDIA_File; an absent key gives an
    ''' empty string.
    ''' </summary>
    Public Function EintragausSchnittstelle(ByVal Section As String, ByVal EIntrag As String) As String

        Dim _readreturn As String = ""
        Dim lpReturnedstring As StringBuilder = Nothing

        On Error Resume Next

        lpReturnedstring = New System.Text.StringBuilder(254)
        Call APIFunctions.GetPrivateProfileString _
             (Section, EIntrag, "", lpReturnedstring, _
              lpReturnedstring.Capacity, _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File)


        Dim teststring As String = ""
        teststring = lpReturnedstring.ToString

        _readreturn = teststring

        Return _readreturn

    End Function
End Module
