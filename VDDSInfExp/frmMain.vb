' Runs as a one-shot exporter with no user interaction. It reads a patient hand-off file named on
' the command line, loads paths from the local settings INI, opens the database, exports images
' for that patient and then closes the form. PatientenausSchnittstelle must run first, because
' Form1_Load checks the file path it stores before going on, and the patient number it stores
' drives the export. All state passes through the shared _BELLATIA_Main_VDDSConfig object, which
' _Startup fills with paths before it calls DB_Open.
Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Text
Public Class VDDSInfExp
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' Must run before the check below, because it stores the command-line path in
        ' VDDSMEDIA_File.
        PatientenausSchnittstelle()

        ' An empty command line leaves VDDSMEDIA_File empty, so the form closes without reading
        ' settings or touching the database.
        If _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File.Length = 0 Then
            Me.Close()
            Exit Sub
        End If

        _CheckLokalSettingsfile()

        ' _Startup resets Behandler to 1, so the PRXNR value from the hand-off file is saved here
        ' and restored afterwards; without this every export would use 1.
        Dim _behandler As Integer = _BELLATIA_Main_VDDSConfig.Behandler
        _Startup(sender, e)
        _BELLATIA_Main_VDDSConfig.Behandler = _behandler

        _VDDS_BildExport(1, _BELLATIA_Main_VDDSConfig.PatientData_PNUM)

        Me.Close()

    End Sub
    Private Sub _Startup(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' Errors are skipped statement by statement, so a missing key or a failing DB_Open does
        ' not stop the load; a field keeps whatever it held before the failing line.
        On Error Resume Next
        _BELLATIA_Main_VDDSConfig.Datenpfad = ""
        _BELLATIA_Main_VDDSConfig.Datenpfad = _ConfigIniItemlesen("Datenpfad")

        ' Appends a backslash when the last character is not one, e.g. "D:\Daten" becomes
        ' "D:\Daten\" and "D:\Daten\" stays as it is, so file names can be joined on directly.
        If Mid(_BELLATIA_Main_VDDSConfig.Datenpfad, Len(_BELLATIA_Main_VDDSConfig.Datenpfad), 1) <> "\" Then
            _BELLATIA_Main_VDDSConfig.Datenpfad = _BELLATIA_Main_VDDSConfig.Datenpfad & "\"
        End If


        _BELLATIA_Main_VDDSConfig.Datenbankpfad = ""
        ' Copied after the backslash was added, so the database path is the same normalized folder
        ' as Datenpfad.
        _BELLATIA_Main_VDDSConfig.Datenbankpfad = _BELLATIA_Main_VDDSConfig.Datenpfad

        _BELLATIA_Main_VDDSConfig.PatientDataInterface = ""
        _BELLATIA_Main_VDDSConfig.PatientDataInterface = _ConfigIniItemlesen("PatientDataInterface")

        _BELLATIA_Main_VDDSConfig.Behandler = 1

        _BELLATIA_Main_VDDSConfig.Datenpfad_bilder = ""
        ' Read from the same "Datenpfad" key, so the image path starts out equal to Datenpfad and
        ' is normalized on its own.
        _BELLATIA_Main_VDDSConfig.Datenpfad_bilder = _ConfigIniItemlesen("Datenpfad")
        If Mid(_BELLATIA_Main_VDDSConfig.Datenpfad_bilder, Len(_BELLATIA_Main_VDDSConfig.Datenpfad_bilder), 1) <> "\" Then
            _BELLATIA_Main_VDDSConfig.Datenpfad_bilder = _BELLATIA_Main_VDDSConfig.Datenpfad_bilder & "\"
        End If

        ' Runs last, so the paths and interface name above are already set when the database is
        ' opened.
        DB_Open()

    End Sub

    ''' <summary>
    ''' Reads tmpkey from section "Allgemein" of the file in _LocalSettingsFileEDA; a missing key or
    ''' file gives the empty default, and longer values are cut to fit the 254-character buffer.
    ''' </summary>
    Public Function _ConfigIniItemlesen(ByVal tmpkey As String, Optional onlyreadregistry As Boolean = False) As String
        On Error Resume Next
        _ConfigIniItemlesen = ""
        Dim Result As StringBuilder = Nothing
        Result = New StringBuilder(254)
        ' liest aus der INI-Datei der Hauptanwendung die Info

        APIFunctions.GetPrivateProfileString("Allgemein", tmpkey, "", Result, Result.Capacity, _BELLATIA_Main_VDDSConfig._LocalSettingsFileEDA)

        _ConfigIniItemlesen = Result.ToString()
    End Function
    Public Sub PatientenausSchnittstelle()

        On Error Resume Next

        Dim _dt As New DataTable

        ' The whole trimmed command line is taken as the hand-off file path; every key below is
        ' read from its PATID section.
        Dim _Datei As String = Trim(Command)
        Dim Result As StringBuilder
        Dim _value As String

        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File = ""
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_File = _Datei

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "PVS", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()

        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_PVS = _value

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "BVS", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()

        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_BVS = _value


        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "FROMPVS", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()

        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_FROMPVS = _value

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "PRXNR", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        ' Behandler stays 1 unless PRXNR is numeric, e.g. "3" gives 3, while "" or "A" keep 1.
        _BELLATIA_Main_VDDSConfig.Behandler = 1
        If IsNumeric(_value) Then _BELLATIA_Main_VDDSConfig.Behandler = _value

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "PATID", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        ' PatientData_PNUM is a String, so this stores "0" for a missing or blank PATID.
        _BELLATIA_Main_VDDSConfig.PatientData_PNUM = 0
        If Len(Trim(_value)) > 0 Then
            _BELLATIA_Main_VDDSConfig.PatientData_PNUM = _value
        End If
        ' The round trip through CLng normalizes numeric IDs, e.g. " 0042" becomes "42"; a
        ' non-numeric ID makes CLng throw, the error is skipped, and the raw text stays.
        _BELLATIA_Main_VDDSConfig.PatientData_PNUM = CLng(_BELLATIA_Main_VDDSConfig.PatientData_PNUM)

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "MAKEMMOS", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        ' The 0 set first is what remains when the key is missing, because an empty string cannot
        ' convert to this Integer field and the error is skipped; INFO, PVSIMP and THUMBNAILS work
        ' the same way.
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_MAKEMMOS = 0
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_MAKEMMOS = _value


        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "DATE", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_DATE = ""
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_DATE = _value

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "INFO", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_INFO = 0
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_INFO = _value

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "PVSIMP", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_PVSIMP = 0
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_PVSIMP = _value

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "THUMBNAILS", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILS = 0
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILS = _value


        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "THUMBNAILSX", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        ' Width defaults to 320: an empty value fails conversion and keeps 320, "0" is reset by
        ' the check below, and "640" gives 640.
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILSX = 320
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILSX = _value
        If _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILSX = 0 Then _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILSX = 320

        Result = Nothing
        Result = New StringBuilder(254)
        APIFunctions.GetPrivateProfileString("PATID", "THUMBNAILSY", "", Result, Result.Capacity, _Datei)
        _value = ""
        _value = Result.ToString()
        ' Height follows the same pattern with 200, e.g. "" or "0" give 200 and "480" gives 480.
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILSY = 200
        _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILSY = _value
        If _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILSY = 0 Then _BELLATIA_Main_VDDSConfig.VDDSMEDIA_THUMBNAILSY = 200

    End Sub

End Class
''' <summary>
''' A class, so the modules taken from the main program, which read _BELLATIA_Main_Config, see the
''' same settings.
''' </summary>
Public Class BELLATIA_Main_VDDSConfig_Struct
    Public _LocalSettingsFolder As String
    Public _LocalSettingsFileEDA As String

    ''' <summary>
    ''' Filled by _Startup from the Allgemein section and given a trailing backslash there.
    ''' </summary>
    Public Datenpfad As String
    Public Datenpfad_bilder As String
    Public Datenbankpfad As String
    Public PatientDataInterface As String
    Public PatientDataInterface_Connectionsstring As String

    ''' <summary>
    ''' Path of the hand-off file from the command line, empty when none was given; the VDDSMEDIA
    ''' fields below come from its PATID section.
    ''' </summary>
    Public VDDSMEDIA_File As String
    Public VDDSMEDIA_MAKEMMOS As Integer
    Public VDDSMEDIA_DATE As String
    Public VDDSMEDIA_INFO As Integer
    Public VDDSMEDIA_MARKER As Long
    Public VDDSMEDIA_PVSIMP As Integer
    Public VDDSMEDIA_BVS As String
    Public VDDSMEDIA_PVS As String
    Public VDDSMEDIA_FROMPVS As String

    Public VDDSMEDIA_THUMBNAILS As Integer
    Public VDDSMEDIA_THUMBNAILSX As Integer
    Public VDDSMEDIA_THUMBNAILSY As Integer

    ''' <summary>
    ''' Kept as text: the normalized PATID, or "0" when the key was blank.
    ''' </summary>
    Public PatientData_PNUM As String
    ''' <summary>
    ''' Practitioner number from PRXNR, 1 when the key is absent or not numeric.
    ''' </summary>
    Public Behandler As Integer

    Public DB_Open_Close_State As Boolean
    Public dbversion As Integer
    Public dbDatenbank As String
    Public VDDSMEDIA_MMOIDS_COUNT As String

End Class
