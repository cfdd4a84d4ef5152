' Declares shared data types: a bit-flag enum of library-loading options, a structure grouping
' four text fields for one entry, and a structure of strobe settings.
Imports AForge
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Imports System.Runtime.InteropServices
Imports System.Runtime
Imports System.Drawing.Imaging
Imports System.Threading.Thread

#Region "Deklarationen"
#Region "Structures"
''' <summary>
''' FlagsAttribute plus distinct bit values let members be combined with Or, e.g.
''' LOAD_LIBRARY_AS_DATAFILE Or LOAD_LIBRARY_AS_IMAGE_RESOURCE gives &amp;H22.
''' </summary>
<FlagsAttribute()> _
Friend Enum LoadLibraryFlags As UInteger
    DONT_RESOLVE_DLL_REFERENCES = &H1
    LOAD_IGNORE_CODE_AUTHZ_LEVEL = &H10
    LOAD_LIBRARY_AS_DATAFILE = &H2
    LOAD_LIBRARY_AS_DATAFILE_EXCLUSIVE = &H40
    LOAD_LIBRARY_AS_IMAGE_RESOURCE = &H20
    LOAD_WITH_ALTERED_SEARCH_PATH = &H8
End Enum

''' <summary>
''' Fields declared with Dim inside a Structure are Public, so callers set them directly.
''' </summary>
Public Structure Sprache_Struct
    Dim Eintrag_Art As String
    Dim Text As String
    Dim Title As String
    Dim Tooltip As String
End Structure

''' <summary>
''' Holds nine Integer settings and two String autostart values, all Public.
''' </summary>
Public Structure StroboStruct
    Dim Strobo_KonfigAutoMan As Integer
    Dim Strobo_KonfigStrom As Integer
    Dim Strobo_KonfigManFrequenz As Integer
    Dim Strobo_KonfigModus As Integer
    Dim Strobo_KonfigFreezePos As Integer
    Dim Strobo_KonfigSchaerfe As Integer
    Dim Strobo_KonfigMinVerz As Integer
    Dim Strobo_KonfigVerz As Integer
    Dim Strobo_KonfigMaxVerz As Integer
    Dim Strobo_AutostartLiveBild As String
    Dim Strobo_AutostartVideo As String
End Structure

#End Region

#End Region
