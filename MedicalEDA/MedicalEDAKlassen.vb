Option Strict Off
Option Explicit On


''' <summary>
''' The Flags attribute lets members be combined with Or. The values equal the Win32 LoadLibraryEx
''' flag constants, and As UInteger matches the unsigned 32-bit DWORD, so no member may be
''' renumbered.
''' </summary>
<Flags()> _
Friend Enum AntLoadLibraryFlags As UInteger
    DONT_RESOLVE_DLL_REFERENCES = 1UI
    LOAD_IGNORE_CODE_AUTHZ_LEVEL = 16UI
    LOAD_LIBRARY_AS_DATAFILE = 2UI
    LOAD_LIBRARY_AS_DATAFILE_EXCLUSIVE = 64UI
    LOAD_LIBRARY_AS_IMAGE_RESOURCE = 32UI
    LOAD_WITH_ALTERED_SEARCH_PATH = 8UI
End Enum

''' <summary>
''' This is a value type, so assigning an instance copies every field, and setting a colour on a
''' copy leaves the original unchanged. A new instance holds Color.Empty in each colour and False in
''' _ChangeLayout.
''' </summary>
Public Structure Layout_struct
    Public _ChangeLayout As Boolean
    Public _Backcolor As Color
    Public _Forecolor As Color
    ''' <summary>
    ''' Font is a reference type, so every copy of this structure shares one Font object. Disposing
    ''' it through one copy affects all copies.
    ''' </summary>
    Public _Font As Font


    Public _StatusStripBackcolor As Color
    Public _StatusStripForecolor As Color

    Public _MenuStripBackcolor As Color
    Public _MenuStripForecolor As Color

    Public _LabelBackcolor As Color
    Public _LabelForecolor As Color

    Public _TextboxBackcolor As Color
    Public _TextboxForecolor As Color

    Public _CheckboxBackcolor As Color
    Public _CheckboxForecolor As Color

    Public _ComboboxBackcolor As Color
    Public _ComboboxForecolor As Color

    Public _ButtonBackcolor As Color
    Public _ButtonForecolor As Color

    Public _DataGridViewBackcolor As Color
    Public _DataGridViewForecolor As Color

    Public _FormBackColor As Color

End Structure

''' <summary>
''' This type has the same members and values as AntLoadLibraryFlags but is a separate type, so a
''' value of one needs a cast before it can be used as the other.
''' </summary>
<Flags()> _
Friend Enum LoadLibraryFlags As UInteger
    DONT_RESOLVE_DLL_REFERENCES = 1UI
    LOAD_IGNORE_CODE_AUTHZ_LEVEL = 16UI
    LOAD_LIBRARY_AS_DATAFILE = 2UI
    LOAD_LIBRARY_AS_DATAFILE_EXCLUSIVE = 64UI
    LOAD_LIBRARY_AS_IMAGE_RESOURCE = 32UI
    LOAD_WITH_ALTERED_SEARCH_PATH = 8UI
End Enum

''' <summary>
''' The serial settings are plain integers with no range check here. A new instance holds 0 in each
''' number and Nothing in each string.
''' </summary>
Public Structure Reader_Struct
    Public _Interface As String
    Public _ComPort As String
    Public _BPS As Integer
    Public _Databit As Integer
    Public _Paritaet As Integer
    Public _Stopbit As Integer
    Public _Flusssteuerung As Integer
    Public _readername As String
End Structure


Public Structure BELLATIA_ImagestoLoad_Struct 'für Externe BELLATIA.exe
    Public loadpath As String             'load Images from path
    Public loadpattern As String     'load Images with 
End Structure

''' <summary>
''' This is a large value type. Each assignment or ByVal pass copies every field, including the
''' nested device structures, so a change made on a copy is lost unless the copy is written back.
''' Under Option Strict Off, assigning one of the Long fields to an Integer compiles, but it throws
''' OverflowException at run time when the value does not fit.
''' </summary>
Public Structure BELLATIA_Main_Config_Struct
    Public _LocalSettingsFolder As String
    Public _LocalSettingsFileEDA As String
    Public Applicationname As String
    Public ApplicationVersionName As String
    Public ApplicationVersion As String
    Public Videoquelle1 As VideoDeviceStruct
    Public Videoquelle2 As VideoDeviceStruct
    Public Videoquelle3 As VideoDeviceStruct
    ''' <summary>
    ''' This field holds its own copy, not a link. After Videoquelle1, 2 or 3 is assigned to it,
    ''' later edits on either side do not reach the other.
    ''' </summary>
    Public Videoquelle_Current As VideoDeviceStruct

    Public Videoquelle_Video1 As VideoDeviceStructVideo
    Public Videoquelle_Video2 As VideoDeviceStructVideo
    ''' <summary>
    ''' This field is a copy as well, so edits here do not reach Videoquelle_Video1 or
    ''' Videoquelle_Video2.
    ''' </summary>
    Public Videoquelle_Video_Current As VideoDeviceStructVideo

    Public Datenpfad As String
    Public Datenpfad_bilder As String
    Public Datenpfad_Intraoral As String
    Public Datenpfad_aktuell As String      ' Pfad wobei nach D: E: etc...
    Public Datenbankpfad As String
    Public aufrufer_intraoral As String

    Public ThumbNailAnzeige As Integer
    Public ThumbNailTextAnzeige As Boolean
    Public PatientDataInterface As String
    Public PatientDataInterface_Connectionsstring As String
    Public Recyclepfad_aktuell As String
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
    Public PatientData_PNUM As String
    Public PatientData_NNAM As String
    Public PatientData_VNAM As String
    Public PatientData_GEB As String
    Public PatientData_SEX As String
    Public PatientData_CITY As String
    Public PatientData_STREET As String
    Public PatientData_TITLE As String
    Public PatientData_ZIP As String
    Public PatientData_PAT_NUMMER As Long
    Public PatientData_PATMove_PNUM As Long
    Public PatientData_PATMove_NUMMER As Long
    Public PatientData_PATMove_Action As Boolean
    Public PatientData_DEMO_PAT_NUMMER_SAVE As Long
    Public PatientData_DEMO As Boolean
    Public PatientData_Picture As String
    Public Behandler As Integer
    Public Demogroessemaximieren As Boolean
    Public VideoViewergroessemaximieren As Boolean
    Public Diashow_Sekunden As Long

    Public LizenzText As String             'evtl. codieren
    Public LizenzSerNr As Long              'codiert
    Public LizenzBasis As Long              ' Lizenz Check codiert
    Public LizenzBasis_check As Boolean     ' Lizenz Check
    Public LizenzDemo_check As Boolean      ' Lizenz Check
    Public LizenzDemo_bis As String         ' Lizenz Check codiert
    Public LizenzVideo As Long              ' Lizenz Check codiert
    Public LizenzVideo_check As Boolean      ' Lizenz Check
    Public LizenzVideoCodec As String        '  Lizenz Check COdec
    Public LizenzVideo_Demo_check As Boolean      ' Lizenz Check
    Public LizenzVideo_Demo_bis As String         ' Lizenz Check
    Public LizenzKey As String              'code zum Datenbankenschlüsseln
    Public BildinformationAnzeigen As Boolean
    Public Aktueller_Ordner As String
    Public ExterneBildbearbeitung As String
    Public ErsterProgrammstartKonfig As Boolean 'ist für die Konfigurations windows als variable immer notwendig
    Public dbversion As Integer
    Public dbDatenbank As String
    Public SoftDent_Text_Dokumentenverzeichnis As String
    Public ArztPraxisname As String
    Public Viewergroessemaximieren As Boolean
    Public Export_aktivieren As Boolean
    Public ExportPfad As String
    Public ExportFunktion As String
    Public ExportAuswahl As String
    Public ExportFrage As Boolean
    Public AutoImportPfad As String
    Public AutoImportPfad2 As String
    Public AutoImportPfad3 As String
    Public AutoImportPfad4 As String
    Public AutoImportPfad5 As String
    Public SortBrowserDesc As Boolean
    Public BildanederungOrig As Boolean ' sollte das Originalbild der Datenbank verändert werden.
    Public Export_PAD_aktivieren As Boolean
    Public PAD_ExportPfad As String


    Public PAD_ExportAuswahl As String
    Public PAD_Bildordner As Boolean
    Public PAD_leerenFrage As Boolean
    Public VideoAntiMoirree As Boolean
    Public VideoAntiMoirreeWert As Integer
    Public VideoAntiMoirreeStatus As Boolean
    Public VideoWhiteB As Boolean
    Public Videoexternerplayer As Boolean       'default= false           

    Public _ErsterProgrammstartKonfig As Boolean
    Public _ersterstart As Boolean      ' statusvariable für main form für die datei welche geladen wird
    Public _XML_SprachFile As String      ' statusvariable für main form für die datei welche geladen wird

    Public _SprachNr As Long    'default = 0
    Public DB_Open_Close_State As Boolean
    Public config_nach_erststart As Boolean
    Public config_nach_erststart_ausf As Boolean        'config nach dem erststart ausgeführt
    Public _currentFolder As String
    Public _currentFileName As String
    Public _cancelLoading As Boolean       'default = false            ' abbruchvariable wenn erststart ausgewählt wird    
    Public _ChangedLanguage As Boolean     'default = false
    Public _Patient_Change As Boolean    'patienten wechsel right click auswahl    (Default = false)
    Public _Config_Cancel As Boolean     'Konfig Fenster auf abbrechen gedrückt 
    Public _Config_Prog_Close As Boolean         ' Konfigfenster auf klick auf Programm Abbrechen gedrückt beim programmstart
    Public _DEMODatenpfad As String
    Public _DEMODatenpfad_bilder As String
    Public _DEMODatenpfad_aktuell As String     ' Pfad wobei nach D: E: etc... solange konfig aktiv ist
    Public _DEMOPatientData_PAT_NUMMER As Long
    Public _DEMOSortBrowserDesc As Boolean 'default = true; Braucht man nicht nur für den switch in der Konigurationsseite
    Public _DEMOBehandler As Integer
    Public _DEMOisAktiv As Boolean              ' guck ob demo daten offen sind und config auf oder zu macht         
    Public _DemoSelectedListIndex As Integer          'wenn demodaten offen sind wird vorherige diashowzone gespeichert
    Public _Viewer_Image_Change As Boolean    ' default = false;    'wird durch scrollen verändert
    Public _Viewer_Image_Change_Global As Boolean   ' default= false' wird automatisch nach viewer image change zurückgesetzt
    Public _VideoSeq_aufnahme As Boolean      'defalut = false,  wenn true ist kein export von Daten in pad ausgabelaufwerk möglich
    '.                  etc funktionen sperren bei true
    Public WordDruckeSpeichern As Boolean
    Public MEDAVersion As Integer
    Public USBStroboLight As Boolean
    ''' <summary>
    ''' A new instance holds Nothing here, not "". The VB = operator treats Nothing and "" as equal,
    ''' but calling a String method on Nothing throws NullReferenceException. The same applies to
    ''' the two password fields below.
    ''' </summary>
    Public _FilterGroup As String   ' default = ""    aktueller Filter
    Public _ConfigKennwort As String 'default = "" 
    Public _ConfigKennwortEingabe As String 'default = ""    'neues Kennwort zwischen speicher
    Public VideoPostCompression As Boolean
    Public VDDSIgnorePRXNR As Boolean

    Public StartupWindow As String
    Public _EMC As Boolean
    Public _EMCAPP As String 'Pfad
    Public _EMCDATAPATH As String
    Public _FootPedal As String
    Public _FootPedal_txtVendorID As String
    Public _FootPedal_txtProductID As String
    Public _FootPedal_txtVendorID_Short As String
    Public _FootPedal_txtProductID_Short As String
    Public _FootPedal_State As String
    Public _CurrentWindow As String
    Public _DebugLog As Boolean
    Public _IsImageViewerState As Integer
    Public _AntCamSerNr As String
    Public _AntCam_VideoWindow As Boolean
    Public _AntDLL As Boolean

End Structure

''' <summary>
''' In a new instance every Size is 0,0 and every Color is Color.Empty. The _original sizes are
''' separate values, so changing _Item_Size or _Item_ImageSize does not alter them.
''' </summary>
Public Structure BELLATIA_ThumbNailDesign_Struct
    Public _Item_ImageSize As Size
    Public _Item_Size As Size
    Public _Item_SpacingSize As Size
    Public _item_edge As Integer
    Public _item_radius As Single
    Public _item_selectedShift As Integer
    Public _item_darkerColor As Integer

    Public _item_startColor As Color
    Public _item_endColor As Color
    Public BackgroundstartColor As Color
    Public BackgroundendColor As Color
    Public _Item_Shadow As Boolean
    Public _originalItemSize As Size
    Public _originalItemImageSize As Size
    Public _originalItemSpacingSize As Size
    Public _SelectetBorder As Boolean
    Public _SelectetBorder_Color As Color
    Public _SelectetBorder_LineWidth As Integer

    Public _PrintListItem_Size As Size
    Public _PrintListItem_ImageSize As Size
    Public _PrintListItem_SpacingSize As Size
End Structure

Public Structure BELLATIA_Twain_Scan_Struct
    Public Twain_Auto_Start As Boolean   'default = false; tempstatus
    Public Twain_File_Name As String    'evtl. nicht notwendig
End Structure

Public Structure BELLATIA_WordPrint_Struct
    Public Vorlagenfile As String
    Public AblageinEDA As Boolean
    Public WordFilename As String
End Structure

Public Structure Sprache_Struct             'Spracheinstellungen / Sprachdatei Eintrag
    Public Eintrag_Art As String
    Public Text As String
    Public Title As String
    Public Tooltip As String
End Structure

Public Structure StroboStruct
    Public Strobo_KonfigAutoMan As Integer              ' standardausgabe für video viewer auto oder manueller
    Public Strobo_KonfigStrom As Integer
    Public Strobo_KonfigManFrequenz As Integer
    Public Strobo_KonfigModus As Integer
    Public Strobo_KonfigFreezePos As Integer
    Public Strobo_KonfigSchaerfe As Integer
    Public Strobo_KonfigMinVerz As Integer
    Public Strobo_KonfigVerz As Integer
    Public Strobo_KonfigMaxVerz As Integer
    Public Strobo_AutostartLiveBild As String
    Public Strobo_AutostartVideo As String
End Structure

''' <summary>
''' This is a value type. A new instance holds 0 in VideoButtonVerzoegerung and Nothing in the
''' strings, so the values noted as defaults are not present until they are assigned.
''' </summary>
Public Structure VideoDeviceStruct                      'default Direkt Show für DVideoaufnahmeInterface und wenn nix gefunden wurde
    Public Videoquelle As String    'Videogerät name hdmi card
    Public VideoButtonVerzoegerung As Long  'default 2000
    Public Videogroessemaximieren As Boolean    'default = false
    Public VideoaufnahmeInterface As String 'default = Direct Show:
    Public VideoaufnahmeInterfaceFP As Boolean  'default = false 'Interface ist fotoparts
    ''' <summary>
    ''' The delay is stored as text, not as a number. Under Option Strict Off it converts implicitly
    ''' wherever it is used as a number, and text that is not numeric throws InvalidCastException.
    ''' </summary>
    Public VideoaufnahmeInterface_Verzoegerung As String 'default 150
    Public BildTyp As String        ' ist es eine camera, video oder usb
    Public state As Integer
    Public UVC_Device As Boolean
End Structure

''' <summary>
''' This is a value type, and a new instance holds False in Audioaufnahme and Nothing in the device
''' and codec names.
''' </summary>
Public Structure VideoDeviceStructVideo                      'default Direkt Show für DVideoaufnahmeInterface und wenn nix gefunden wurde
    Public Videoquelle_Video As String    'Videogerät name hdmi card
    Public Videogroessemaximieren_Video As Boolean    'default = false
    Public Videocompression As String   ' videokompression Datei false oder gerätename
    Public Audiodevice As String
    Public Audioaufnahme As Boolean    'default = false
    Public Audiocodec As String
    Public state As Integer
    Public VideoaufnahmeInterface As String 'default = Direct Show:
    Public VideoaufnahmeInterfaceFP As Boolean

End Structure
Public Structure _PictInfo_Struct
    Public gruppe As String
    Public kurzinfo As String
    Public texte As String
    Public Filenamen As String
    ''' <summary>
    ''' A new instance holds DateTime.MinValue here. That is a valid date, so an unset entry cannot
    ''' be told apart from a real date without a separate check.
    ''' </summary>
    Public Datum As DateTime
    Public nummer As Long       'Zeilennummer in Datenbank
    Public gruppe1 As String
    Public gruppe2 As String
    Public gruppe3 As String
    Public gruppe4 As String
    Public Sort As Long
End Structure
