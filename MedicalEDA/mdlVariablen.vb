''' <summary>
''' Keeps the program's shared state in public module fields that forms and modules read and write
''' directly: the main configuration, the current language texts, the gallery image lists with their
''' counts, and the layout, Twain scan, print, reader and Strobo settings, plus constants.
''' </summary>
Module mdlVariablen
    ''' <summary>
    ''' Blocks the calling thread for the given number of milliseconds.
    ''' </summary>
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public _BELLATIA_Main_Config As BELLATIA_Main_Config_Struct
    Public _BELLATIA_Sprache As Sprache_Struct

    '-------------------Galeriepanel-----------------------------------
    Public BELLATIA_Imagestoload(200) As BELLATIA_ImagestoLoad_Struct
    Public BELLATIA_Imagestoload_MAXcount As Integer = 200
    Public BELLATIA_Imagestoload_count As Integer 'Anzahl der zuladenden Bilder
    Public MainCom_Oeffnen As Boolean = True

    ''' <summary>
    ''' Same size as BELLATIA_Imagestoload: 201 slots with _MAXcount 200.
    ''' </summary>
    Public BELLATIA_ImagesSelected(200) As BELLATIA_ImagestoLoad_Struct
    Public BELLATIA_ImagesSelected_MAXcount As Integer = 200
    Public BELLATIA_ImagesSelected_count As Integer 'Anzahl der zuladenden Bilder

    Public _BELLATIA_ThumbNailDesign_OwnerDraw As BELLATIA_ThumbNailDesign_Struct
    Public _Layout As Layout_struct
    Public Const DOK_EDA As Integer = 5
    Public Const ThumbNailExtension As String = ".small"
    Public Const Sample_Count As Integer = 10
    '-----------------------------------------------------
    Public BELLATIA_Twain_Scan As BELLATIA_Twain_Scan_Struct
    Public BELLATIA_WordPrint As BELLATIA_WordPrint_Struct
    '-----------------------------------------------------
    Public _reader As Reader_Struct

    Public _comport_open As Boolean = False

    Public Const SerialFoodpedalListenTimer As Integer = 3

    Public BELLATIA_SelFileListBox As New ListBox

    Public _Strobo As StroboStruct

    '-----------------------------------------------------
    Public _GlobalDebugText As String = ""
    ''' <summary>
    ''' Now() is captured once, when the module's fields are initialised.
    ''' </summary>
    Public LizenzAktivDatum As Date = Now()

End Module

''' <summary>
''' Prefix of the practice's shared master tables (s_texte, s_tabreiter, s_mandant).
''' </summary>
Module User_Mandant
    Public Const ChefTabelle As String = "s_"
End Module
