' Declares plain value-type records for the program's settings and working state: the main
' configuration, reader serial parameters, thumbnail and form styling, per-picture metadata, scan
' and load requests, language text entries, Word printing options, and capture device settings.
' None of them has a constructor or methods, so every field holds its type's default (Nothing, 0,
' False, an empty Size or Color) until other code assigns it. Because these are Structures,
' assigning one to a variable or passing it ByVal copies every field, so edits to the copy never
' reach the source. The main configuration nests the two video records, so each copy of it carries
' full device settings as well.
Imports System.Data.SqlClient
Imports Leadtools
Imports Leadtools.Codecs


''' <summary>
''' Central record that mixes stored settings (paths, patient interface, licence, export) with
''' runtime flags. As a Structure, any copy taken from it keeps the values of that moment and does
''' not see later changes to the original.
''' </summary>
Public Structure BELLATIA_Main_Config_Struct
    Public _LocalSettingsFolder As String
    Public _LocalSettingsFileEDA As String
    Public Applicationname As String
    Public ApplicationVersionName As String
    Public ApplicationVersion As String
    '   Videos Optionen
    Public Videoquelle1 As VideoDeviceStruct
    Public Videoquelle2 As VideoDeviceStruct
    Public Videoquelle3 As VideoDeviceStruct
    ''' <summary>
    ''' Assigning one of the three sources here copies its fields, so later edits to
    ''' Videoquelle_Current stay in this field and must be assigned back to Videoquelle1, 2 or 3 to
    ''' change that source.
    ''' </summary>
    Public Videoquelle_Current As VideoDeviceStruct
    Public Videoquelle_Video1 As VideoDeviceStructVideo
    Public Videoquelle_Video2 As VideoDeviceStructVideo
    ''' <summary>
    ''' Same copy rule as Videoquelle_Current: it is a separate copy of Videoquelle_Video1 or
    ''' Videoquelle_Video2, not a link to either.
    ''' </summary>
    Public Videoquelle_Video_Current As VideoDeviceStructVideo

    Public Datenpfad As String
    Public Datenpfad_bilder As String
    Public Datenpfad_Intraoral As String
    Public Datenpfad_aktuell As String
    Public Datenbankpfad As String
    Public aufrufer_intraoral As String
    Public ThumbNailAnzeige As Integer
    Public ThumbNailTextAnzeige As Boolean
    '   Patienten Daten
    Public PatientDataInterface As String
    Public PatientDataInterface_Connectionsstring As String

    Public VDDSMEDIA_File As String
    Public PatientData_PNUM As String           '   Kurzname ?  
    Public PatientData_NNAM As String           '   NachName
    Public PatientData_VNAM As String           '   VorName
    Public PatientData_GEB As String            '   Geburtsdatum
    Public PatientData_SEX As String            '   Geschlecht
    Public PatientData_CITY As String           '   Wohnort
    Public PatientData_STREET As String         '   Strasse
    Public PatientData_TITLE As String          '   Titel
    Public PatientData_ZIP As String            '   Postleitzahl
    ''' <summary>
    ''' The patient number fields are Long and read 0 until something assigns them.
    ''' </summary>
    Public PatientData_PAT_NUMMER As Long
    Public PatientData_PATMove_PNUM As Long     ' Verschiebung ?
    Public PatientData_PATMove_NUMMER As Long   ' Verschiebung ?
    Public PatientData_PATMove_Action As Boolean
    Public PatientData_DEMO_PAT_NUMMER_SAVE As Long
    Public PatientData_DEMO As Boolean
    Public PatientData_Picture As String
    Public Behandler As Integer
    Public Demogroessemaximieren As Boolean
    Public Diashow_Sekunden As Long
    '   Lizenz Optionen
    Public LizenzText As String
    Public LizenzSerNr As Long                  ' Geräte Lizenz anzeigen aber nicht übernehmen
    Public LizenzBasis As Long
    Public LizenzBasis_check As Boolean
    Public LizenzDemo_check As Boolean
    ''' <summary>
    ''' The demo end is kept as a String, so it must be parsed before it can be compared with a
    ''' date.
    ''' </summary>
    Public LizenzDemo_bis As String
    Public LizenzVideo As Long
    Public LizenzVideo_check As Boolean
    Public LizenzVideoCodec As String
    Public LizenzVideo_Demo_check As Boolean
    Public LizenzVideo_Demo_bis As String
    Public LizenzKey As String
    '   Patienten Bild Informations Kopfdaten Config
    Public BildinformationAnzeigen As Boolean

    '   Programminformationen
    Public Aktueller_Ordner As String
    Public ExterneBildbearbeitung As String
    Public ErsterProgrammstartKonfig As Boolean
    Public dbversion As Integer
    Public dbDatenbank As String
    '   Softdent Informationen
    Public SoftDent_Text_Dokumentenverzeichnis As String
    Public ArztPraxisname As String
    ' Demo Viewer Grösse
    Public Viewergroessemaximieren As Boolean

    ' Export 
    Public Export_aktivieren As Boolean
    Public ExportPfad As String
    Public ExportFunktion As String
    Public ExportAuswahl As String
    Public ExportFrage As Boolean
    ''' <summary>
    ''' The five auto-import paths are separate fields rather than an array, so code that works by
    ''' index has to map each number to its own field.
    ''' </summary>
    Public AutoImportPfad As String
    Public AutoImportPfad2 As String
    Public AutoImportPfad3 As String
    Public AutoImportPfad4 As String
    Public AutoImportPfad5 As String  ' PAD Idee 1-5
    Public SortBrowserDesc As Boolean
    ' Bild drehen und speichern in Original
    Public BildanederungOrig As Boolean
    ' Export PA / PAD
    Public Export_PAD_aktivieren As Boolean
    Public PAD_ExportPfad As String
    Public PAD_ExportAuswahl As String
    Public PAD_Bildordner As Boolean
    Public PAD_leerenFrage As Boolean
    '   Videos Optionen
    
    Public VideoAntiMoirree As Boolean
    Public VideoAntiMoirreeWert As Integer
    Public VideoAntiMoirreeStatus As Boolean
    Public VideoWhiteB As Boolean
    Public Videoexternerplayer As Boolean

  ' ab hier allte Configs
    Public _ErsterProgrammstartKonfig As Boolean
    Public _ersterstart As Boolean
    Public _XML_SprachFile As String
    Public _SprachNr As Long

    Public DB_Open_Close_State As Boolean

    Public config_nach_erststart As Boolean
    Public config_nach_erststart_ausf As Boolean

    Public _currentFolder As String
    Public _currentFileName As String
    Public _cancelLoading As Boolean    'If user clicks Cancel while viewing thumbnails after we have slected a folder
    Public _ChangedLanguage As Boolean
    Public _Patient_Change As Boolean

    Public _Config_Cancel As Boolean
    Public _Config_Prog_Close As Boolean

    ''' <summary>
    ''' The DEMO fields are separate storage for path, patient number, sort order and practitioner
    ''' values, parallel to the regular fields of the same names.
    ''' </summary>
    Public _DEMODatenpfad As String
    Public _DEMODatenpfad_bilder As String
    Public _DEMODatenpfad_aktuell As String
    Public _DEMOPatientData_PAT_NUMMER As Long
    Public _DEMOSortBrowserDesc As Boolean
    Public _DEMOBehandler As Integer
    Public _Viewer_Image_Change As Boolean
    Public _Viewer_Image_Change_Global As Boolean
    'Aufnahmestatus für Videoseq
    Public _VideoSeq_aufnahme As Boolean

    Public WordDruckeSpeichern As Boolean
    Public MEDAVersion As Integer
End Structure

''' <summary>
''' Reader connection settings, with port, speed, data bits, parity, stop bits and flow control held
''' as plain Strings and Integers rather than typed port enums.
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
''' <summary>
''' Thumbnail look: item, image and spacing sizes, corner and shift values, gradient colours,
''' selection border and print-list sizes. The _original sizes are a second set kept next to the
''' working sizes, so the working values can be changed without losing them.
''' </summary>
Public Structure BELLATIA_ThumbNailDesign_Struct
    '   "This is item.
    Public _Item_ImageSize As Size
    Public _Item_Size As Size
    Public _Item_SpacingSize As Size
    Public _item_edge As Integer
    Public _item_radius As Single
    Public _item_selectedShift As Integer
    ''' <summary>
    ''' An Integer amount, unlike the Color fields around it.
    ''' </summary>
    Public _item_darkerColor As Integer

    Public _item_startColor As Color
    Public _item_endColor As Color
    '   "This is background.
    Public BackgroundstartColor As Color
    Public BackgroundendColor As Color
    Public _Item_Shadow As Boolean

    '  Thumbs Original Werte
    Public _originalItemSize As Size
    Public _originalItemImageSize As Size
    Public _originalItemSpacingSize As Size
    '   Rand um selektierten EDA Thumbnail

    Public _SelectetBorder As Boolean
    Public _SelectetBorder_Color As Color
    Public _SelectetBorder_LineWidth As Integer
    ' Druck Liste

    Public _PrintListItem_Size As Size
    Public _PrintListItem_ImageSize As Size
    Public _PrintListItem_SpacingSize As Size

End Structure
Public Structure Layout_struct
    Public _ChangeLayout As Boolean
    Public _Backcolor As Color
    Public _Forecolor As Color
    ''' <summary>
    ''' Font is a reference type, so copying a Layout_struct copies only the reference, and both
    ''' copies point at the same Font object.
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
''' Metadata for one stored picture. gruppe and gruppe1 to gruppe4 are five independent strings, and
''' Sort is a separate number next to nummer.
''' </summary>
Public Structure _PictInfo_Struct
    Public gruppe As String
    Public kurzinfo As String  '   Kurzinfo
    Public texte As String     '   Beschreibung
    Public Filenamen As String
    Public Datum As Date
    Public nummer As Long      ' eindeutige Nummer
    Public gruppe1 As String   ' Gruppe 1-4
    Public gruppe2 As String
    Public gruppe3 As String
    Public gruppe4 As String
    Public Sort As Long        ' Sortierung 
End Structure
''' <summary>
''' Holds an auto-start switch and a target file name for a TWAIN scan; a new instance starts with
''' False and Nothing.
''' </summary>
Public Structure BELLATIA_Twain_Scan_Struct
    Public Twain_Auto_Start As Boolean
    Public Twain_File_Name As String
End Structure
''' <summary>
''' A folder path and a file pattern naming which images to load.
''' </summary>
Public Structure BELLATIA_ImagestoLoad_Struct
    Public loadpath As String
    Public loadpattern As String
End Structure
''' <summary>
''' One language table entry, with separate text, title and tooltip strings tagged by an entry kind.
''' </summary>
Public Structure Sprache_Struct
    Public Eintrag_Art As String
    Public Text As String
    Public Title As String
    Public Tooltip As String
End Structure
''' <summary>
''' Word print options: a template file, whether to store the result in the picture archive, and the
''' output file name.
''' </summary>
Public Structure BELLATIA_WordPrint_Struct
    Public Vorlagenfile As String
    Public AblageinEDA As Boolean
    Public WordFilename As String
End Structure
''' <summary>
''' Still-capture device settings. The button delay is a Long but the interface delay is a String,
''' so the two delays need different handling when they are read.
''' </summary>
Public Structure VideoDeviceStruct
    Public Videoquelle As String
    Public VideoButtonVerzoegerung As Long
    Public Videogroessemaximieren As Boolean
    Public VideoaufnahmeInterface As String
    Public VideoaufnahmeInterfaceFP As Boolean
    Public VideoaufnahmeInterface_Verzoegerung As String
    Public BildTyp As String
    ''' <summary>
    ''' The state field is separate from VideoDeviceStructVideo.state; the two records never share
    ''' it.
    ''' </summary>
    Public state As Integer
End Structure

''' <summary>
''' Recording source settings covering the video source, compression, and audio device, switch and
''' codec. The record exists separately from VideoDeviceStruct, so a source can carry still and
''' recording settings independently.
''' </summary>
Public Structure VideoDeviceStructVideo
    Public Videoquelle_Video As String
    Public Videogroessemaximieren_Video As Boolean
    Public Videocompression As String
    Public Audiodevice As String
    Public Audioaufnahme As Boolean
    Public Audiocodec As String
    Public state As Integer
End Structure
