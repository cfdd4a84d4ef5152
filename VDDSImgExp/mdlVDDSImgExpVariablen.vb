''' <summary>
''' All runtime settings live in this single module field. It is a class, so the database module
''' of the main program, which reads _BELLATIA_Main_Config, sees the same settings.
''' </summary>
Public Class BELLATIA_Main_VDDSConfig_Struct
    Public _LocalSettingsFolder As String
    Public _LocalSettingsFileEDA As String
    Public Datenpfad As String
    Public Datenpfad_bilder As String
    Public Datenbankpfad As String
    Public PatientDataInterface As String
    Public PatientDataInterface_Connectionsstring As String
    Public VDDSMEDIA_File As String
    Public VDDSMEDIA_MAKEMMOS As Integer
    Public VDDSMEDIA_DATE As String
    Public VDDSMEDIA_INFO As Integer
    Public VDDSMEDIA_MARKER As Long
    Public VDDSMEDIA_PVSIMP As Integer
    Public VDDSMEDIA_BVS As String
    Public VDDSMEDIA_PVS As String
    Public VDDSMEDIA_FROMPVS As String
    ''' <summary>
    ''' Holds a number as text. A missing COUNT becomes "0".
    ''' </summary>
    Public VDDSMEDIA_MMOIDS_COUNT As String

    Public PatientData_PNUM As String

    Public Behandler As Integer

    Public DB_Open_Close_State As Boolean
    Public dbversion As Integer
    Public dbDatenbank As String
End Class

Module mdlVDDSImgExpVariablen

    '* für globale Variablen                                                              *
    '**************************************************************************************

    Public _BELLATIA_Main_VDDSConfig As New BELLATIA_Main_VDDSConfig_Struct
    ' mdlDatenbank works on this name.
    Public _BELLATIA_Main_Config As BELLATIA_Main_VDDSConfig_Struct = _BELLATIA_Main_VDDSConfig

    Public Const DOK_EDA As Integer = 5
    Public Const ThumbNailExtension As String = ".small"

End Module
